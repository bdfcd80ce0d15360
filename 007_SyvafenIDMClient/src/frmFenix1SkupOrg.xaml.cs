/*
 * Edits which owners, as ico numbers, a user holds within one application. The user combo and the
 * application combo pick the pair. The upper list shows organisation groups, each with an "X"
 * flag, and the lower owner list is built from the skup_org1 values of the flagged groups.
 * Changing either combo, or double-clicking a group to flip its flag, rebuilds the lists. Save
 * writes the current owner list back for that user and application.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Syvafen.IDM.Client
{
    public partial class frmFenix1SkupOrg : WindowBase
    {
        private WindowToolBar _windowToolBar;
        private Fenix1UcSor _fUcSkupOrg;
        private Fenix1UcSkupina _fUcSkupina;
        private int _idAplikace;
        private int _idUziv;
        private string _prefApl;
        private string _login;
        /// <summary>
        /// Set once by TestDbOracle; it decides how skup_org1 values are read from grid rows.
        /// </summary>
        private bool _jeOracle;

        public frmFenix1SkupOrg()
        {
            InitializeComponent();
            TestDbOracle();
            _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
            ucListSkupOrg.MouseDoubleClick += new MouseButtonEventHandler(ucListSkupOrg_MouseDoubleClick);
            // Every row keeps its own cells, so the flags toggled in them can all be read and are
            // not lost or reused when the list scrolls.
            ucListSkupOrg.dgList.EnableRowVirtualization = false;
            Fill();
        }

        /// <summary>
        /// A non-null prefix or login selects the matching application or user and locks that
        /// combo. The parameterless constructor leaves both combos free.
        /// </summary>
        public frmFenix1SkupOrg(string prefApl, string login)
        {
            InitializeComponent();
            TestDbOracle();
            _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
            ucListSkupOrg.MouseDoubleClick += new MouseButtonEventHandler(ucListSkupOrg_MouseDoubleClick);
            ucListSkupOrg.dgList.EnableRowVirtualization = false;
            _prefApl = prefApl;
            _login = login;
            Fill();
        }

        public override void Fill()
        {
            FillForm(grid, null);
            SetUserSelectedItem();
            SetAplSelectedItem();

            // Both combos must have a selected item after FillForm; otherwise the casts give null
            // and reading Popis or IdAplikace throws.
            txtPopis.Text = ((Fenix1Uzivatel)cboUsr.SelectedItem).Popis;

            _idAplikace = ((Fenix1Aplikace)cboUloha.SelectedItem).IdAplikace;
            _idUziv = ((Fenix1Uzivatel)cboUsr.SelectedItem).Id;

            FillGridSkupina();
            FillGridMajitel();
        }

        private void SetUserSelectedItem()
        {
            if (_login != null)
            {
                for (int i = 0; i < cboUsr.Items.Count; i++)
                {
                    // If no login matches, the combo keeps its current selection but is still
                    // disabled.
                    if (((Fenix1Uzivatel)cboUsr.Items[i]).Login.CompareTo(_login) == 0)
                    {
                        cboUsr.SelectedIndex = i;
                        break;
                    }
                }
                cboUsr.IsEnabled = false;
            }
        }

        private void SetAplSelectedItem()
        {
            if (_prefApl != null)
            {
                for (int i = 0; i < cboUloha.Items.Count; i++)
                {
                    // Only the stored prefix is trimmed before the comparison; _prefApl is
                    // compared as given.
                    if (((Fenix1Aplikace)cboUloha.Items[i]).Prefix.Trim().CompareTo(_prefApl) == 0)
                    {
                        cboUloha.SelectedIndex = i;
                        break;
                    }
                }
                cboUloha.IsEnabled = false;
            }
        }

        public override void Save()
        {
            Fenix1AplMajUziv fAplMajUziv = new Fenix1AplMajUziv();
            // All owner rows for this application and user are removed and then rewritten one per
            // row of the owner list, so an empty list leaves the pair with no owners.
            string strSql = string.Format("DELETE FROM apl_maj_uziv WHERE id_apl = {0} AND id_uziv = {1}",
                                           _idAplikace, _idUziv);
            fAplMajUziv.Delete(strSql);

            foreach (System.Data.DataRow row in ucListMajitel.dgList.Items)
            {
                Fenix1AplMajUziv fSkuMajUziv = new Fenix1AplMajUziv();

                fSkuMajUziv.IdAplikace = _idAplikace;
                fSkuMajUziv.IdUzivatel = _idUziv;
                // Each owner row must have an ico value that Convert.ToDecimal accepts, or Save
                // throws partway, after the delete has already run.
                fSkuMajUziv.Ico = Convert.ToDecimal(row["ico"]);

                fSkuMajUziv.Save();
            }
        }

        public override void Refresh()
        {
            Fill();
        }

        public override void NewRecord()
        {
        }

        private void FillGridSkupina()
        {
            _fUcSkupOrg = new Fenix1UcSor(_idAplikace, _idUziv);
            ucListSkupOrg.Reinit(_fUcSkupOrg, null);
        }

        private void TestDbOracle()
        {
            DataConnector.GetInstance(SQLConfig.enUloziste.Server);
            SQLConfig sQLConfig = new SQLConfig(SQLConfig.enUloziste.Server);
            // Compares the configured database type for the server store with Oracle.
            _jeOracle = (sQLConfig.TypDatabaze == enDatabaze.Oracle);
        }

        private void FillGridMajitel()
        {
            List<short> lstSkupOrg1 = new List<short>();

            for (int i = 0; i < ucListSkupOrg.dgList.Items.Count; i++)
            {
                // The flag is read from the underlying DataRow, so this reflects the data as
                // loaded and not flips made in the grid.
                if (((System.Data.DataRow)ucListSkupOrg.dgList.Items[i])["priznak"].ToString().CompareTo("X") == 0)
                {
                    short iSkupOrg1;

                    // On Oracle the column type can differ from short, so it is converted; the
                    // direct unboxing cast below only works if the value is boxed as exactly a
                    // short.
                    if (_jeOracle)
                        iSkupOrg1 = Convert.ToInt16(((System.Data.DataRow)ucListSkupOrg.dgList.Items[i])["skup_org1"]);
                    else
                        iSkupOrg1 = (short)((System.Data.DataRow)ucListSkupOrg.dgList.Items[i])["skup_org1"];
                    lstSkupOrg1.Add(iSkupOrg1);
                }
            }

            // The owner list is rebuilt from the collected group numbers for the current
            // application and user; no flagged groups gives an empty list.
            _fUcSkupina = new Fenix1UcSkupina(lstSkupOrg1, _idAplikace, _idUziv);
            ucListMajitel.Reinit(_fUcSkupina, null);
        }

        private void FillGridMajitelAfterChange()
        {
            List<short> lstSkupOrg1 = new List<short>();

            for (int i = 0; i < ucListSkupOrg.dgList.Items.Count; i++)
            {
                // Column 2 holds the flag; row virtualization is off for this list, so every row
                // has its TextBlock.
                if (((TextBlock)ucListSkupOrg.dgList.Columns[2].GetCellContent(ucListSkupOrg.dgList.Items[i])).Text.CompareTo("X") == 0)
                {
                    short iSkupOrg1;

                    if (_jeOracle)
                        iSkupOrg1 = Convert.ToInt16(((System.Data.DataRow)ucListSkupOrg.dgList.Items[i])["skup_org1"]);
                    else
                        iSkupOrg1 = (short)((System.Data.DataRow)ucListSkupOrg.dgList.Items[i])["skup_org1"];
                    lstSkupOrg1.Add(iSkupOrg1);
                }
            }

            // Same as FillGridMajitel, except the flags come from the displayed cells, because a
            // double-click changes only the cell text and not the DataRow.
            _fUcSkupina = new Fenix1UcSkupina(lstSkupOrg1, _idAplikace, _idUziv);
            ucListMajitel.Reinit(_fUcSkupina, null);
        }

        private void cboUsr_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (cboUsr.SelectedItem != null)
            {
                txtPopis.Text = ((Fenix1Uzivatel)cboUsr.SelectedItem).Popis;
                // A new user reloads both lists from stored data, which drops any unsaved flag
                // flips.
                _idUziv = ((Fenix1Uzivatel)cboUsr.SelectedItem).Id;

                FillGridSkupina();
                FillGridMajitel();
            }
        }

        private void ucListSkupOrg_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            if (ucListSkupOrg.dgList.SelectedItem != null)
            {
                TextBlock txtPriznak;

                txtPriznak = (TextBlock)ucListSkupOrg.dgList.Columns[2].GetCellContent(ucListSkupOrg.dgList.SelectedItem);
                // The flag toggles: "X" becomes empty, and any other text, including empty,
                // becomes "X".
                txtPriznak.Text = (txtPriznak.Text.CompareTo("X") == 0) ? "" : "X";

                // The owner list is recomputed right away from the flags now shown.
                FillGridMajitelAfterChange();
            }
        }

        private void cboUloha_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (cboUloha.SelectedItem != null)
            {
                _idAplikace = ((Fenix1Aplikace)cboUloha.SelectedItem).IdAplikace;

                FillGridSkupina();
                FillGridMajitel();
                SetGridSelection(ucListSkupOrg.dgList, 2);
                SetGridSelection(ucListMajitel.dgList, 2);
                SetGridSelection(ucListMajitel.dgList, 3);
            }
        }

        private void SetGridSelection(DataGrid grid, int colId)
        {
            ucListMajitel.lblTitle.FontSize = 12;
            ucListSkupOrg.lblTitle.FontSize = 12;
        }
    }
}
