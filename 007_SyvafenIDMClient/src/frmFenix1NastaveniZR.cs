/*
 * Window that edits KZR access settings on two tabs. The first tab holds the IDM URL, the KZR URL
 * and the use flag, each stored as a Fenix1SauNastaveni row found by NazevPolozky. The second tab
 * lists applications for the Fenix1Majitel chosen in cboMajitel and stores each value as a
 * Fenix1UcParamIco row named "KZR_" plus the item name. Values are edited directly in the
 * TextBlocks of the grid's second column, and SaveAplSettings reads them back from there. A test
 * button calls ServiceInfo on both URLs.
 */
using System;
using System.Text;
using System.Windows;
using System.Windows.Markup;
using System.Windows.Controls;
using Syvafen.Core.Data;
using System.Data;
using Syvafen.IDM.Client.UserControls;

using Syvafen.Fenix.SpolecneKlient;
using Syvafen.IDM.Data;
using Syvafen.KZR.Connector;

using System.ServiceModel;
using Syvafen.IDM.Connector;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix1NastaveniZR.xaml
    /// </summary>
    public partial class frmFenix1NastaveniZR : WindowBase
    {
        private WindowToolBar _windowToolBar;
        /// <summary>
        /// One object is reused for all three settings; the filter is cleared before each lookup.
        /// It is created in Fill, so saving depends on Fill having run.
        /// </summary>
        private Fenix1SauNastaveni _fSaunastaveni;

        public frmFenix1NastaveniZR()
        {
            InitializeComponent();

            // Keeps txtKodAis in step with the selected row.
            ucListKzrApl.dgList.SelectionChanged += new SelectionChangedEventHandler(dgList_SelectionChanged);
            // Every row keeps its own cells, so rows out of view can be read and their set values
            // are not lost or reused when the list scrolls.
            ucListKzrApl.dgList.EnableRowVirtualization = false;

            _windowToolBar = new WindowToolBar(this, grid, Visibility.Hidden);

            Fill();
        }

        public override void Save()
        {
            // Only the tab in view is saved; edits on the other tab are not written.
            if (tabKzr.IsSelected)
                SaveKzrSettings();
            else
                SaveAplSettings();
        }

        /// <summary>
        /// If a trimmed value is empty, the method returns at once and skips the remaining
        /// settings. For example, with an empty txtKZR the IDM URL is saved but the KZR URL and the
        /// flag are not. The flag is always "1" or "0", so its check never returns.
        /// </summary>
        private void SaveKzrSettings()
        {
            _fSaunastaveni.Filter.Clear();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UrlIdm");
            _fSaunastaveni.Select();
            _fSaunastaveni.Hodnota = txtIDM.Text;
            if (_fSaunastaveni.Hodnota.Trim() == "")
                return;
            _fSaunastaveni.Save();

            _fSaunastaveni.Filter.Clear();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UrlKzr");
            _fSaunastaveni.Select();
            _fSaunastaveni.Hodnota = txtKZR.Text;
            if (_fSaunastaveni.Hodnota.Trim() == "")
                return;
            _fSaunastaveni.Save();

            _fSaunastaveni.Filter.Clear();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UseKzr");
            _fSaunastaveni.Select();
            _fSaunastaveni.Hodnota = chkUseKzr.IsChecked.Value ? "1" : "0";
            if (_fSaunastaveni.Hodnota.Trim() == "")
                return;
            _fSaunastaveni.Save();
        }

        /// <summary>
        /// Works through the cell TextBlocks of every row; row virtualization is off for this list,
        /// so the cells of all rows are generated.
        /// </summary>
        private void SaveAplSettings()
        {
            for (int i = 0; i < ucListKzrApl.dgList.Items.Count; i++)
            {
                // Column 0 holds the item name and column 1 holds its value.
                TextBlock tbItem = (TextBlock)ucListKzrApl.dgList.Columns[0].GetCellContent(ucListKzrApl.dgList.Items[i]);
                TextBlock tbValue = (TextBlock)ucListKzrApl.dgList.Columns[1].GetCellContent(ucListKzrApl.dgList.Items[i]);

                Fenix1UcParamIco fUcPar = new Fenix1UcParamIco();
                // Requires an owner selected in cboMajitel; the lookup matches that Ico and the
                // prefixed name.
                decimal dIco = ((Fenix1Majitel)cboMajitel.SelectedItem).Ico;
                fUcPar.AddToFilter(fUcPar.GetColumnName("Ico"), dIco.ToString());
                fUcPar.AddToFilter(fUcPar.GetColumnName("Nazev"), "KZR_" + tbItem.Text.Trim());
                fUcPar.Select();

                // A non-empty cell is saved onto the selected row; an empty cell deletes it.
                if (tbValue.Text.Length != 0)
                {
                    fUcPar.Ico = ((Fenix1Majitel)cboMajitel.SelectedItem).Ico;
                    fUcPar.Nazev = "KZR_" + tbItem.Text.Trim();
                    fUcPar.Hodnota = tbValue.Text;
                    fUcPar.Save();
                }
                else
                    fUcPar.Delete();
            }
        }

        public override void Fill()
        {
            // KZR nastaveni
            _fSaunastaveni = new Fenix1SauNastaveni();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UrlIdm");
            _fSaunastaveni.Select();
            txtIDM.Text = _fSaunastaveni.Hodnota;

            _fSaunastaveni.Filter.Clear();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UrlKzr");
            _fSaunastaveni.Select();
            txtKZR.Text = _fSaunastaveni.Hodnota;

            _fSaunastaveni.Filter.Clear();
            _fSaunastaveni.AddToFilter(_fSaunastaveni.GetColumnName("NazevPolozky"), "KZR_UseKzr");
            _fSaunastaveni.Select();
            // Null means the setting row is missing. In that case the flag is unchecked and the
            // user is warned that changes can't be saved.
            if (_fSaunastaveni.Hodnota == null)
            {
                chkUseKzr.IsChecked = false;
                MessageBox.Show("Chybí hodnoty pro nastavení přístupu k ZR v db Fenix  (sau_uziv_nast)." + System.Environment.NewLine + System.Environment.NewLine +
                                "Změny v nastavení přístupu k ZR nebude možné uložit.",
                    "Načtení hodnot pro ZR z db Fenix", MessageBoxButton.OK, MessageBoxImage.Exclamation);
            }
            else
                chkUseKzr.IsChecked = _fSaunastaveni.Hodnota.CompareTo("1") == 0;

            // KZR aplikace
            FillForm(gridApl, null);
            // The first owner is selected, then the grid is loaded for it.
            cboMajitel.SelectedIndex = 0;       // default first
            FillKzrConfigForIco();
        }

        public override void Refresh()
        {
            Fill();
        }

        public override void NewRecord()
        {
        }

        private void FillKzrConfigForIco()
        {
            // With no owner selected, the grid keeps its current contents.
            if (cboMajitel.SelectedItem != null)
            {
                Fenix1AplikaceKZR fKzr = new Fenix1AplikaceKZR(((Fenix1Majitel)cboMajitel.SelectedItem).Ico);

                ucListKzrApl.Reinit(fKzr, null);
                ucListKzrApl.Padding = new System.Windows.Thickness(10, 0, 10, 0);
            }
        }

        /// <summary>
        /// Returns a status text rather than throwing. An empty URL yields only the leading label,
        /// and any failure appends the exception message. A URL containing "KZR" (case-sensitive)
        /// is called through IFactory; any other URL is called through IAuthService.
        /// </summary>
        public string TestWebService(string serviceUrl)
        {
            string sVysl = "Stav služby je: ";

            if (!string.IsNullOrEmpty(serviceUrl))
            {
                try
                {
                    if (serviceUrl.IndexOf("KZR") == -1)
                    {
                        ChannelFactory<IAuthService> factory = new ChannelFactory<IAuthService>(new BasicHttpBinding(), new EndpointAddress(serviceUrl));
                        ServiceInfoStatus oInfoStatus = factory.CreateChannel().ServiceInfo();

                        sVysl += "OK\n";
                        sVysl += oInfoStatus.Summary;
                    }
                    else
                    {
                        ChannelFactory<IFactory> factory = new ChannelFactory<IFactory>(new BasicHttpBinding(), new EndpointAddress(serviceUrl));
                        ServiceInfoStatus oInfoStatus = factory.CreateChannel().ServiceInfo();

                        sVysl += "OK\n";
                        sVysl += oInfoStatus.Summary;
                    }
                }
                catch (Exception ex)
                {
                    sVysl += ex.Message;
                }
            }

            return sVysl;
        }

        private void butOverDostupnost_Click(object sender, RoutedEventArgs e)
        {
            StringBuilder sbSluzby = new StringBuilder();

            // Both services are tested in turn, and both results are shown in one box separated by
            // a blank line.
            sbSluzby.Append(TestWebService(txtIDM.Text));
            sbSluzby.Append('\n');
            sbSluzby.Append('\n');
            sbSluzby.Append(TestWebService(txtKZR.Text));

            MessageBox.Show(sbSluzby.ToString(), "Test webových služeb");
        }

        private void butAdd_Click(object sender, RoutedEventArgs e)
        {
            int iKodAis;

            // Only whole-number input is applied; it is then written into the value cell of every
            // row.
            if (int.TryParse(txtKodAis.Text, out iKodAis))
                for (int i = 0; i < ucListKzrApl.dgList.Items.Count; i++)
                {
                    TextBlock tbUcParValue = (TextBlock)ucListKzrApl.dgList.Columns[1].GetCellContent(ucListKzrApl.dgList.Items[i]);
                    tbUcParValue.Text = txtKodAis.Text;
                }
        }

        private void dgList_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (ucListKzrApl.dgList.SelectedItems.Count == 1)
            {
                // Rows are DataRow items, and prefix_apl is shown as the task name.
                txtUloha.Text = ((DataRow)ucListKzrApl.dgList.SelectedItem)["prefix_apl"].ToString();

                TextBlock tbUcParValue = (TextBlock)ucListKzrApl.dgList.Columns[1].GetCellContent(ucListKzrApl.dgList.SelectedItem);
                // Setting this text raises txtKodAis_TextChanged, which writes the value back into
                // the same cell.
                txtKodAis.Text = tbUcParValue.Text;
            }
        }

        private void txtKodAis_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (ucListKzrApl.dgList.SelectedItems.Count == 1)
            {
                int iKodAis;
                TextBlock tbUcParValue = (TextBlock)ucListKzrApl.dgList.Columns[1].GetCellContent(ucListKzrApl.dgList.SelectedItem);

                // Non-numeric input leaves the cell unchanged. Parsing also normalises the text,
                // so "007" is stored as "7".
                if (int.TryParse(txtKodAis.Text, out iKodAis))
                    tbUcParValue.Text = iKodAis.ToString();
            }
        }

        private void cboMajitel_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Switching owner reloads the grid with that owner's application settings.
            FillKzrConfigForIco();
        }
    }
}
