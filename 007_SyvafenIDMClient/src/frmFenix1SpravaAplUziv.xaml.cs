/*
 * Shows a grid of users against application modules, one narrow column per module prefix, with "X"
 * where the user has access, and lets a double-click toggle that access by deleting and writing
 * rows in the permission tables. Selecting a row or a module cell puts the current login and
 * module prefix into text boxes. Those two values drive the three side panels (function groups,
 * owners, restrictions), which are refilled after every change. Every constructor records whether
 * the IDM database is Oracle, because later SQL and id conversions differ by dialect.
 * AccessGridCell finds row and cell containers so the handlers can read and write grid text
 * directly.
 */
using System;
using System.Linq;
using System.Data;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using Syvafen.Core.Tools;
using Syvafen.Core.Data;
using Syvafen.IDM.Data;
using Syvafen.IDM.BusinessLogic;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix1SpravaAplUziv.xaml
    /// </summary>
    public partial class frmFenix1SpravaAplUziv : WindowBase
    {
        #region Private members

        /// <summary>
        /// User data object that backs the user list; its focused row supplies the Id used by
        /// GrantPermToModule and RemovePermFromModule.
        /// </summary>
        private Fenix1Uzivatel  _fuzivatel = null;
        /// <summary>
        /// All modules, loaded in InitForm; their prefixes become grid columns, and the focused row
        /// supplies IdAplikace for grant and revoke.
        /// </summary>
        private Fenix1Aplikace  _fAplikace = null;

        /// <summary>
        /// When true, double-click toggling is disabled and the flag is passed on to the child
        /// dialogs.
        /// </summary>
        private bool            _externiIdm = false;
        /// <summary>
        /// Chooses between the Oracle and non-Oracle SQL in RemovePermFromModule and the id
        /// conversions in FillAplPermGrid.
        /// </summary>
        private bool            _jeOracle = false;

        private void TestDbOracle()
        {
            // Reads the configured database type of the idm storage; only the SQLConfig result
            // decides _jeOracle.
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.idm);
            SQLConfig sqlc = new SQLConfig(SQLConfig.enUloziste.idm);
            _jeOracle = (sqlc.TypDatabaze == enDatabaze.Oracle);
        }

        #endregion // Private members

        #region Constructor

        /// <summary>
        /// Initializes a new instance of the 
        /// frmFenix1SpravaAplUziv class
        /// </summary>
        public frmFenix1SpravaAplUziv(bool externiIdm)
        {
            // Runs before InitForm, so _jeOracle is set before any grid fill or SQL depends on it.
            TestDbOracle();

            _fuzivatel = new Fenix1Uzivatel();
            _externiIdm = externiIdm;

            InitForm();
        }

        /// <summary>
        /// Leaves _externiIdm false, so double-click toggling is enabled.
        /// </summary>
        public frmFenix1SpravaAplUziv()
        {
            TestDbOracle();

            _fuzivatel = new Fenix1Uzivatel();

            InitForm();
        }

        public frmFenix1SpravaAplUziv(int uzivatelId)
        {
            TestDbOracle();

            _fuzivatel = new Fenix1Uzivatel();
            // The filter is added before InitForm hands the object to the list control, so the
            // list shows only this user id.
            _fuzivatel.AddToFilter("id_uziv", uzivatelId.ToString());

            InitForm();
        }

        private void InitForm()
        {
            // Creates the controls; every later line in this method depends on them existing.
            this.InitializeComponent();

            // Must come before PrepareAplPermGrid, which edits the columns the list control has
            // produced.
            ucListUzivatel.Reinit(_fuzivatel, null);
            ucListUzivatel.lblTitle.Content = string.Empty;

            _fAplikace = new Fenix1Aplikace();
            _fAplikace.Select();

            // Seeds the login and module prefix that FillAplSkup, FillMajitel and FillOmezeni
            // read.
            txtLogin.Text = _fuzivatel.Login;
            txtPopis.Text = _fuzivatel.Popis;
            txtUloha.Text = _fAplikace.Prefix;

            PrepareAplPermGrid();

            // Turning off virtualization makes the grid create containers for every row and
            // column. The handlers write the X marks into those containers, so this keeps the
            // marks tied to their rows.
            ucListUzivatel.dgList.EnableColumnVirtualization = false;
            ucListUzivatel.dgList.EnableRowVirtualization = false;

            ucListUzivatel.dgList.SelectionChanged += new SelectionChangedEventHandler(dgList_SelectionChanged);
            ucListUzivatel.dgList.MouseDoubleClick += new MouseButtonEventHandler(dgList_MouseDoubleClick);
            ucListUzivatel.dgList.CurrentCellChanged += new System.EventHandler<EventArgs>(dgList_CurrentCellChanged);

            this.Loaded += new RoutedEventHandler(frmFenix1SpravaAplUziv_Loaded);
        }

        /// <summary>
        /// Container-dependent filling waits for Loaded, because row and cell containers exist only
        /// after the window has been laid out.
        /// </summary>
        private void frmFenix1SpravaAplUziv_Loaded(object sender, RoutedEventArgs e)
        {
            FillAplPermGrid();

            FillAplSkup();
            FillMajitel();
            FillOmezeni();
        }

        private void dgList_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // An existing comment explains the condition; on return, the side panels are not
            // refreshed either.
            if (_externiIdm) return;    // jen sdílení s Fenixem1 Desktop

            if (((DataGrid)sender).CurrentCell.Column != null)
            {
                // Display indexes 0 and 1 are the user columns; module columns start at 2.
                if (ucListUzivatel.dgList.CurrentCell.Column.DisplayIndex >= 2)
                {
                    // Reads the TextBlock of the current module cell in the selected row; this
                    // text is the only record of access in the grid.
                    TextBlock block = (TextBlock)(AccessGridCell.GetCell(
                        ucListUzivatel.dgList,
                        AccessGridCell.GetRow(
                            ucListUzivatel.dgList,
                            ucListUzivatel.dgList.SelectedIndex),
                            ucListUzivatel.dgList.CurrentCell.Column.DisplayIndex).Content);

                    // A cell holding "X" means access exists, so it is revoked and the mark
                    // cleared.
                    if (block.Text.CompareTo("X") == 0)
                    {
                        RemovePermFromModule();
                        block.Text = "";
                    }
                    else
                    {
                        // The revoke runs first so leftover rows for this user and module are gone
                        // before the grant writes the full set.
                        RemovePermFromModule();
                        GrantPermToModule();
                        block.Text = "X";
                        block.TextAlignment = TextAlignment.Center;
                    }
                }
            }


            // Runs whether or not a toggle happened.
            FillAplSkup();
            FillMajitel();
            FillOmezeni();
        }

        /// <summary>
        /// Grants access by saving one apluziv row, then one uzivmaj row and one apl_maj_uziv row
        /// per owner, plus apl_maj rows when the module has none. Example: with 3 owners and no
        /// apl_maj rows it saves 1 + 3 + 3 + 3 = 10; if apl_maj rows exist, it saves 7.
        /// </summary>
        private void GrantPermToModule()
        {
            //using DB queries

            #region Apluziv

            Fenix1AplUziv fau = new Fenix1AplUziv();
            fau.IdAplikace      = _fAplikace.IdAplikace;
            fau.IdUzivatel      = _fuzivatel.Id;
            fau.TypUzivatele    = 0;
            fau.GlobalniPrava   = 0;
            fau.PopisUzivatele  = " ";
            fau.Save();

            #endregion Apluziv

            Fenix1Majitel f = new Fenix1Majitel();
            f.Select();

            // The am, um and amu instances are each reused across the loop, with their fields set
            // afresh for every owner before Save.
            Fenix1AplMaj am = new Fenix1AplMaj();
            // The module–owner links are shared by all users of the module, so they are written only
            // when the module has none yet (the revoke keeps them while another user has access).
            am.AddToFilter("id_apl", _fAplikace.IdAplikace.ToString());
            bool zapsatAplMaj = !am.Select();
            Fenix1UzivMaj um = new Fenix1UzivMaj();
            Fenix1AplMajUziv amu = new Fenix1AplMajUziv();

            for (int i = 0; i < f.RowCount; i++)
            {
                // Focusing row i makes f.Ico return the i-th owner's ico.
                f.FocusRow(i);

                #region AplMaj

                am.Ico = f.Ico;

                am.IdAplikace = _fAplikace.IdAplikace;
                if (zapsatAplMaj) am.Save();

                #endregion AplMaj

                #region Uzivmaj

                um.IdUzivatele = _fuzivatel.Id;
                um.Ico = f.Ico;

                um.Save();

                #endregion Uzivmaj

                #region Apl_maj_uziv

                amu.IdAplikace = _fAplikace.IdAplikace;
                amu.IdUzivatel = _fuzivatel.Id;
                amu.Ico = f.Ico;

                amu.Save();

                #endregion Apl_maj_uziv
            }

        }

        /// <summary>
        /// Revokes access in an order that matters. apluziv goes first so the NOT EXISTS test on
        /// apl_maj sees this user already removed. The uzivsk step then drops the user's group
        /// memberships that reach this module's functions.
        /// </summary>
        private void RemovePermFromModule()
        {
            string query = null;

            #region Apluziv
            Fenix1AplUziv fau = new Fenix1AplUziv();
            // Both ids are integers formatted directly into the SQL text.
            query = string.Format("DELETE FROM apluziv WHERE id_apl = {0} AND id_uziv = {1}",
                                                        _fAplikace.IdAplikace,
                                                        _fuzivatel.Id);
            fau.Delete(query);
            #endregion Apluziv
            
            #region AplMaj

            Fenix1AplMaj am = new Fenix1AplMaj();
            // The module–owner links go only with the module's last user (apluziv above is already
            // cleared for this one); other users of the module keep them.
            query = string.Format("DELETE FROM apl_maj WHERE id_apl = {0} AND NOT EXISTS " +
                                                       "(SELECT * FROM apluziv WHERE apluziv.id_apl = apl_maj.id_apl)",
                                                       _fAplikace.IdAplikace );
            am.Delete(query);
            #endregion AplMaj

            #region Apl_maj_uziv

            Fenix1AplMajUziv amu = new Fenix1AplMajUziv();
            query = string.Format("DELETE FROM apl_maj_uziv WHERE id_apl = {0} and id_uziv = {1} ",
                                                        _fAplikace.IdAplikace,
                                                        _fuzivatel.Id);
            amu.Delete(query);
            #endregion Apl_maj_uziv
         
            #region Uzivmaj

            Fenix1UzivMaj um = new Fenix1UzivMaj();
            // The filter has only the user id, so all owner links of the user are deleted, not
            // only those for this module.
            query = string.Format("DELETE FROM uzivmaj WHERE id_uziv = {0}",
                                                      _fuzivatel.Id);
            um.Delete(query);

            #endregion Uzivmaj

            #region Uzivsk

            Fenix1UzivSk sk = new Fenix1UzivSk();
            // Oracle does not accept DELETE with a JOIN, so it uses an IN subquery. The other
            // branch uses the SQL Server form DELETE alias FROM ... JOIN.
            if (_jeOracle)
            {
                query = string.Format("DELETE FROM uzivsk WHERE uzivsk.id_skup IN " +
                                                                 "(SELECT uzivsk.id_skup FROM uzivsk INNER JOIN " +
                                                                 "skupfun ON uzivsk.id_skup = skupfun.id_skup INNER JOIN " +
                                                                 "aplfun ON aplfun.id_fun = skupfun.id_fun WHERE " +
                                                                 "uzivsk.id_uziv = {0} AND aplfun.id_apl = {1})",
                                                                 _fuzivatel.Id,
                                                                 _fAplikace.IdAplikace);
            }
            else
            {
                query = string.Format("DELETE uzivsk FROM uzivsk " +
                                                            "INNER JOIN skupfun ON uzivsk.id_skup = skupfun.id_skup " +
                                                            "INNER JOIN aplfun ON aplfun.id_fun = skupfun.id_fun " +
                                                            "WHERE uzivsk.id_uziv = {0} AND aplfun.id_apl = {1}",
                                                       _fuzivatel.Id,
                                                       _fAplikace.IdAplikace);
            }
            sk.Delete(query);

            #endregion Uzivsk
        }

        /// <summary>
        /// Moving onto a module column makes that module current and refreshes the side panels;
        /// user columns change nothing.
        /// </summary>
        private void dgList_CurrentCellChanged(object sender, EventArgs e)
        {
            if (((DataGrid)sender).CurrentCell.Column != null)
            {
                if (ucListUzivatel.dgList.CurrentCell.Column.DisplayIndex >= 2)
                {
                    txtUloha.Text = ((DataGrid)sender).CurrentCell.Column.Header.ToString();
                    // Keeps _fAplikace focused on the module named in txtUloha, so a following
                    // grant or revoke uses its IdAplikace.
                    _fAplikace.FocusRow(_fAplikace.GetListIndex("prefix_apl", txtUloha.Text));

                    FillAplSkup();
                    FillMajitel();
                    FillOmezeni();
                }
            }
        }

        /// <summary>
        /// Removes the list control's third column and bounds the widths of the first two. It then
        /// appends one narrow text column per module. These columns have no binding, so their cells
        /// stay empty until FillAplPermGrid writes marks.
        /// </summary>
        private void PrepareAplPermGrid()
        {

            //prvni 2 sloupce
            ucListUzivatel.dgList.Columns.RemoveAt(2);
            ucListUzivatel.dgList.Columns[0].MinWidth = 110;
            ucListUzivatel.dgList.Columns[0].MaxWidth = 120;
            ucListUzivatel.dgList.Columns[1].MinWidth = 120;
            ucListUzivatel.dgList.Columns[1].MaxWidth = 130;
            
            // Column order follows the order of _fAplikace.DataList.
            foreach (DataRow dr in _fAplikace.DataList)
            {
                DataGridTextColumn dGridColumn = new DataGridTextColumn();
                dGridColumn.Header = dr["prefix_apl"].ToString().Trim();
                dGridColumn.MinWidth = 30;
                dGridColumn.MaxWidth = 45;
                ucListUzivatel.dgList.Columns.Add(dGridColumn);

            }
        }

        /// <summary>
        /// Marks access by loading every user–module pair and testing each grid row against each
        /// module column. Example: a pair (id_uziv 5, prefix_apl "UCT") puts "X" in the "UCT"
        /// column of the row whose id_uziv is 5. The work grows with rows × columns × pairs.
        /// </summary>
        private void FillAplPermGrid()
        {
            int idUziv = -1;
            string prefApl = null;
            bool exists;

            Fenix1Uzivatel fu = new Fenix1Uzivatel(true);   //vsechny uzivatele
            fu.Select();

            for (int i = 0; i < ucListUzivatel.dgList.Items.Count; i++)
            {
                
                // A direct (int) unbox succeeds only when the value is a boxed Int32, so the
                // Oracle path converts instead.
                if (_jeOracle)
                {
                    object number = ((DataRow)ucListUzivatel.dgList.Items[i])["id_uziv"];
                    idUziv = Convert.ToInt32(number);      //DBNull not castable
                }
                else
                {
                    idUziv = (int)((DataRow)ucListUzivatel.dgList.Items[i])["id_uziv"];
                }

                for (int j = 2; j < ucListUzivatel.dgList.Columns.Count; j++)
                {
                    prefApl = ucListUzivatel.dgList.Columns[j].Header.ToString();

                    if (_jeOracle)
                    {
                        exists = fu.DataList.Exists(
                                    delegate(DataRow item)
                                    {
                                        // The prefix is trimmed because column headers were built
                                        // from trimmed prefixes.
                                        return (Convert.ToInt32(item["id_uziv"]) == idUziv
                                             && item["prefix_apl"].ToString().Trim().CompareTo(prefApl) == 0);
                                    }
                               );
                    }
                    else
                    {
                        exists = fu.DataList.Exists(
                                    delegate(DataRow item)
                                    {
                                        return ((int)item["id_uziv"] == idUziv
                                             && item["prefix_apl"].ToString().Trim().CompareTo(prefApl) == 0);
                                    }
                                );
                    }
                    
                    if (exists)
                    {
                        DataGridCell gc = AccessGridCell.GetCell(ucListUzivatel.dgList,
                                                                 AccessGridCell.GetRow(ucListUzivatel.dgList, i),
                                                                 j);
                        ((TextBlock)gc.Content).Text = "X";

                        ((TextBlock)gc.Content).TextAlignment = TextAlignment.Center;

                    }
                }
            }
        }

        /// <summary>
        /// Lists the function groups of the current login in the current module; "[0]" displays the
        /// first field of each DataRow.
        /// </summary>
        void FillAplSkup()
        {
            Fenix1UzivSk uzsk = new Fenix1UzivSk(txtLogin.Text, txtUloha.Text);
            uzsk.Select();

            lBoSkupFun.ItemsSource = uzsk.DataList;
            lBoSkupFun.DisplayMemberPath = "[0]";
            
            if (lblSkupFun != null)
            {
                // Preselects the first group so butFunSkup_Click has an item to open.
                if (lBoSkupFun.Items.Count > 0) lBoSkupFun.SelectedIndex = 0;
            }
        }

        
        /// <summary>
        /// Reloads the owners panel for the current login and module.
        /// </summary>
        void FillMajitel()
        {
            Fenix1AplMajUziv majuz = new Fenix1AplMajUziv(txtLogin.Text, txtUloha.Text);
            ucListMajitel.Reinit(majuz, null);
        }

        /// <summary>
        /// Reloads the restrictions panel for the current login and module.
        /// </summary>
        void FillOmezeni()
        {
            Fenix1UzivSel uzsel = new Fenix1UzivSel(txtLogin.Text, txtUloha.Text);
           
            ucListOmezeni.lblTitle.FontSize = 12;
            ucListOmezeni.Reinit(uzsel, null);

        }


        #endregion // Constructor

        #region Base class overrides

        /// <summary>
        /// Takes login and description from the selected row and focuses that user in _fuzivatel.
        /// If the current cell is a module column, it also makes that module current.
        /// </summary>
        void dgList_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (ucListUzivatel.dgList.SelectedItem != null)
            {
                DataRow current = (DataRow)ucListUzivatel.dgList.SelectedItem;

                txtLogin.Text = current["login_uziv"].ToString();
                txtPopis.Text = current["popis_uziv"].ToString();
                
                // The focused user's Id is what grant and revoke write, so it must follow the grid
                // selection.
                _fuzivatel.FocusRow(_fuzivatel.GetListIndex("login_uziv", txtLogin.Text));

                if (((DataGrid)sender).CurrentCell.Column.DisplayIndex >= 2)
                {
                    txtUloha.Text = ((DataGrid)sender).CurrentCell.Column.Header.ToString();
                    
                    _fAplikace.FocusRow(_fAplikace.GetListIndex("prefix_apl", txtUloha.Text));
                }

                FillAplSkup();
                FillMajitel();
                FillOmezeni();
            }
        }

        /// <summary>
        /// Opens the dialog for the selected group of the current module; nothing is refreshed
        /// afterwards.
        /// </summary>
        private void butFunSkup_Click(object sender, RoutedEventArgs e)
        {
            if (lBoSkupFun.SelectedItem != null)
            {
                string skupina = ((DataRow)lBoSkupFun.SelectedItem)["nazev_skup"].ToString();

                Fenix1Aplskup f = new Fenix1Aplskup(txtUloha.Text, skupina);
                f.Select();

                frmFenix1AplSkup frm;

                if (_externiIdm)
                {
                    frm = new frmFenix1AplSkup(f, null, _externiIdm);
                }
                else
                {
                    frm = new frmFenix1AplSkup(f, null);
                }

                frm.Owner = this;
                frm.ShowDialog();
            }
        }

        /// <summary>
        /// Opens the group assignment dialog for the current module and login, then reloads the
        /// group list to show its changes.
        /// </summary>
        private void butSkFun_Click(object sender, RoutedEventArgs e)
        {

            frmFenix1AplSkupUziv f;

            if (_externiIdm)
            {
                f = new frmFenix1AplSkupUziv(txtUloha.Text, txtLogin.Text, _externiIdm);
            }
            else
            {
                f = new frmFenix1AplSkupUziv(txtUloha.Text, txtLogin.Text);
            }

            f.Owner = this;
            f.ShowDialog();

            FillAplSkup();

        }

        /// <summary>
        /// Opens the owner assignment dialog in its "Ico" mode, then reloads the owners panel.
        /// </summary>
        private void butMajIc_Click(object sender, RoutedEventArgs e)
        {
            frmFenix1MajitelUziv f = new frmFenix1MajitelUziv(txtUloha.Text,
                                                              txtLogin.Text,
                                                              "Ico");
            f.Owner = this; f.ShowDialog();

            FillMajitel();
        }

        /// <summary>
        /// Same as butMajIc_Click, but the dialog is opened in its "Nazev" mode.
        /// </summary>
        private void butMajnaz_Click(object sender, RoutedEventArgs e)
        {
            frmFenix1MajitelUziv f = new frmFenix1MajitelUziv(txtUloha.Text,
                                                              txtLogin.Text,
                                                              "Nazev");
            f.Owner = this; f.ShowDialog();

            FillMajitel();
        }

        /// <summary>
        /// Opens the organisation group dialog for the current module and login, then reloads the
        /// owners panel.
        /// </summary>
        private void butMajSk_Click(object sender, RoutedEventArgs e)
        {
            frmFenix1SkupOrg f = new frmFenix1SkupOrg(txtUloha.Text, txtLogin.Text);
            f.Owner = this; f.ShowDialog();

            FillMajitel();
        }

        #endregion // Base class overrides

        #region Base class overrides

        /// <summary>
        /// Left empty; access changes are written to the database directly by the grid handlers.
        /// </summary>
        public override void Save()
        {
        }

        public override void Fill()
        {
        }

        public override void Refresh()
        {
        }

        public override void NewRecord()
        {
        }


        #endregion // Base class overrides

    }

    /// <summary>
    /// Extension helpers that return the generated row and cell containers of a DataGrid, so cell
    /// text can be read or set directly.
    /// </summary>
    public static class AccessGridCell
        
    {
        /// <summary>
        /// Returns the container for the item at index; if none exists, it refreshes layout,
        /// scrolls the item into view and asks again. It can still return null.
        /// </summary>
        public static DataGridRow GetRow(this DataGrid grid, int index)
        {
            DataGridRow row = (DataGridRow)grid.ItemContainerGenerator.ContainerFromIndex(index);
            if (row == null)
            {
                // May be virtualized, bring into view and try again.
                grid.UpdateLayout();
                grid.ScrollIntoView(grid.Items[index]);
                row = (DataGridRow)grid.ItemContainerGenerator.ContainerFromIndex(index);
            }
            return row;
        }

        /// <summary>
        /// Finds the cells presenter inside the row's visual tree, scrolling the column into view
        /// if it is missing. It returns the cell container at the column index, or null when the
        /// row is null.
        /// </summary>
        public static DataGridCell GetCell(this DataGrid grid, DataGridRow row, int column)
        {
            if (row != null)
            {
                System.Windows.Controls.Primitives.DataGridCellsPresenter presenter =
                    GetVisualChild<System.Windows.Controls.Primitives.DataGridCellsPresenter>(row);

                if (presenter == null)
                {
                    // try to bring into view
                    grid.ScrollIntoView(row, grid.Columns[column]);
                    presenter = GetVisualChild<System.Windows.Controls.Primitives.DataGridCellsPresenter>(row);
                }

                // try to get the cell now
                return (DataGridCell)presenter.ItemContainerGenerator.ContainerFromIndex(column);
            }
            return null;
        }

        /// <summary>
        /// Searches the visual tree depth-first and returns the first descendant of type T, or null
        /// if there is none.
        /// </summary>
        public static T GetVisualChild<T>(Visual parent) where T : Visual
        {
            T child = default(T);

            int numVisuals = VisualTreeHelper.GetChildrenCount(parent);
            for (int i = 0; i < numVisuals; i++)
            {
                Visual v = (Visual)VisualTreeHelper.GetChild(parent, i);
                child = v as T;
                if (child == null)
                {
                    child = GetVisualChild<T>(v);
                }
                if (child != null)
                {
                    break;
                }
            }
            return child;
        }

    }

}
