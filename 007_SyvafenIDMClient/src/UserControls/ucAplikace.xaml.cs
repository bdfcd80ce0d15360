/*
 * A WPF user control that lists, adds, shows and edits application records, optionally limited to
 * those of one AIS record. The constructor stores the starting mode, and the Loaded handler passes
 * it to zmenZobrazeni, which shows only the tabs for that mode: add, detail with audit log, or
 * list. Double-clicking a grid row loads the record into _aplDetail through naplnDetail and
 * switches to detail mode. The save, disable and detail-grid handlers all read the shared
 * _aplDetail. Insert, save and disable first write a trace entry with the logged-in employee id,
 * then persist through AplikaceData, then replace the parent DockPanel's content with a new ucAis
 * in detail mode.
 */
using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucAplikace.xaml
    /// </summary>
    public partial class ucAplikace : UserControl
    {
        #region Fields - declaration

        /// <summary>
        /// Current display mode; zmenZobrazeni reads it to pick which tabs are visible.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode passed to the constructor, restored on Unloaded so the next Loaded starts in that
        /// mode again.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Application shown in the detail tab, set only by naplnDetail. The save, disable,
        /// audit-log and user-grid handlers dereference it, so a record must have been loaded
        /// before they run.
        /// </summary>
        private Syvafen.IDM.Business.Aplikace _aplDetail = null;
        /// <summary>
        /// When set, obnovDataGrid keeps only applications with this IdAis. Its Ovm and the record
        /// itself are also used to rebuild the ucAis page.
        /// </summary>
        private Syvafen.IDM.Business.Ais _aisDetail = null;
        /// <summary>
        /// Chooses what the Back button does: true rebuilds the AIS detail page, false returns to
        /// the list tab.
        /// </summary>
        private Boolean _vratitZpetNaDetail = false;

        #endregion

        #region Constructors - definitions

        /// <summary>
        /// Constructor of ucAplikace, initializate all components
        /// </summary>
        public ucAplikace(enTypZobrazeni typZobrazeni, Syvafen.IDM.Business.Ais ais, Syvafen.IDM.Business.Aplikace apl, Boolean zpetNaDetail)
        {
            // Named elements exist only after InitializeComponent, so naplnTexty must run after
            // it.
            InitializeComponent();
            naplnTexty();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _vratitZpetNaDetail = zpetNaDetail;
            _aisDetail = ais;
            // A passed application fills the detail fields at once, but no tab is switched until
            // Loaded calls zmenZobrazeni.
            if (apl != null)
            {
                naplnDetail(apl);
            }
        }

        #endregion

        #region Custom events

        /// <summary>
        /// update datagrid values
        /// </summary>        
        private void obnovDataGrid(Boolean zobrazitNeplatneZaznamy)
        {
            // The flag comes from the checkPlatneZaznamy checkbox state at each call site.
            List<Syvafen.IDM.Business.Aplikace> vsechnyApl = Seznamy.DejSeznamAplikaci(zobrazitNeplatneZaznamy);
            List<Syvafen.IDM.Business.Aplikace> aplikaceProAis = new List<Syvafen.IDM.Business.Aplikace>();

            // Filters on IdAis in memory. For example, with five applications of which two have
            // the same IdAis as _aisDetail, the grid shows those two.
            if (_aisDetail != null)
            {
                foreach (var item in vsechnyApl)
                {
                    if (item.IdAis == _aisDetail.IdAis)
                    {
                        aplikaceProAis.Add(item);
                    }
                }
            }
            else
            {
                // Without an AIS record, the full list is bound as is.
                aplikaceProAis = vsechnyApl;
            }

            dgAplikace.ItemsSource = aplikaceProAis;
        }

        /// <summary>
        /// Does nothing unless a detail record is loaded, because the new record takes its IdAis
        /// from _aplDetail.
        /// </summary>
        private void btnAdd_Click(object sender, RoutedEventArgs e)
        {
            if (_aplDetail != null)
            {
                // Name and code are required. If either is empty, an error box is shown and
                // nothing is saved.
                if (string.IsNullOrEmpty(txtAddNazev.Text) || string.IsNullOrEmpty(txtPridatKodAplikace.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                Syvafen.IDM.Business.Aplikace apl = new Syvafen.IDM.Business.Aplikace();

                apl.NazevAplikace = txtAddNazev.Text;
                apl.Charakteristika = txtAddCharakteristika.Text;
                apl.KodAplikace = txtPridatKodAplikace.Text;
                apl.IdAis = _aplDetail.IdAis;
                apl.PlatnostOd = dpAddOd.SelectedDate;
                apl.DuvodOd = txtAddOd.Text;
                apl.PlatnostDo = dpAddDo.SelectedDate;
                apl.DuvodDo = txtAddDo.Text;

                // The trace entry is written before Save. This handler has no try/catch, so a
                // failing Save propagates to the caller.
                new TraceLog().TraceAction(string.Format("EmployeeID = {0}, Inserting application {1} {2}",
                    Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                    apl.KodAplikace,
                    apl.NazevAplikace),
                "ucAplikace.Insert",
                enTraceLineType.Info);

                // Passed by ref, so Save can replace the local instance.
                new AplikaceData().Save(ref apl);

                //vycistit formular
                txtAddNazev.Clear();
                txtAddCharakteristika.Clear();
                txtAddOd.Clear();
                txtAddDo.Clear();
                dpAddOd.SelectedDate = null;
                dpAddDo.SelectedDate = null;

                // Reloads the list with the current checkbox state before the control is removed
                // from the page.
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                //refresh AIS page
                DockPanel dpLayout = this.Parent as DockPanel;
                // Requires this control to sit directly in a DockPanel. Otherwise dpLayout is null
                // and this line throws.
                dpLayout.Children.Clear();
                // Passes false as the last argument, where the save, disable and Back paths pass
                // true.
                dpLayout.Children.Add(new ucAis(enTypZobrazeni.Detail, _aisDetail.Ovm, _aisDetail, false));

                e.Handled = true;
            }
        }

        /// <summary>
        ///  show detail of the selected application
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // SelectedItem is null when no row is selected, and the double-click is then ignored.
            Syvafen.IDM.Business.Aplikace selectedApl = (Syvafen.IDM.Business.Aplikace)dgAplikace.SelectedItem;

            if (selectedApl != null)
            {
                naplnDetail(selectedApl);

                // Switches to detail mode only after naplnDetail has filled the fields.
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();

                e.Handled = true;
            }
        }

        /// <summary>
        /// save changed application data
        /// </summary>       
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // Errors from validation, saving or rebuilding the page are shown through
            // msgBoxWithDetails.
            try
            {
                if (string.IsNullOrEmpty(txtDetailNazev.Text) || string.IsNullOrEmpty(txtDetailKodAplikace.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                // Edits are written into the shared _aplDetail before Save, so they stay on that
                // object even if Save throws.
                _aplDetail.NazevAplikace = txtDetailNazev.Text;
                _aplDetail.Charakteristika = txtDetailCharakteristika.Text;
                _aplDetail.KodAplikace = txtDetailKodAplikace.Text;
                _aplDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _aplDetail.DuvodOd = txtDetailOd.Text;
                _aplDetail.PlatnostDo = dpDetailDo.SelectedDate;
                _aplDetail.DuvodDo = txtDetailDo.Text;

                new TraceLog().TraceAction(string.Format("EmployeeID = {0}, Saving application {1} {2} {3}",
                    Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                    _aplDetail.IdAplikace,
                    _aplDetail.KodAplikace,
                    _aplDetail.NazevAplikace),
                "ucAplikace.Save",
                enTraceLineType.Info);

                // Passed by ref, so Save can replace the instance held in _aplDetail.
                new AplikaceData().Save(ref _aplDetail);

                //refresh datagridu
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                //refresh page
                DockPanel dpLayout = this.Parent as DockPanel;
                // Replaces this control with a fresh AIS detail page, so the grid refresh above is
                // not seen for long.
                dpLayout.Children.Clear();
                dpLayout.Children.Add(new ucAis(enTypZobrazeni.Detail, _aisDetail.Ovm, _aisDetail, true));
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// load detail values for selected application
        /// </summary>  
        /// <param name="apl">selected application</param>
        private void naplnDetail(Syvafen.IDM.Business.Aplikace apl)
        {
            // A null argument leaves _aplDetail and all fields unchanged.
            if (apl != null)
            {
                _aplDetail = apl;
                // _aplDetail is assigned even when Exists() is false, but the fields and grids are
                // then left as they were.
                if (apl.Exists())
                {
                    txtDetailNazev.Text = _aplDetail.NazevAplikace;
                    txtDetailCharakteristika.Text = _aplDetail.Charakteristika;
                    txtDetailKodAplikace.Text = _aplDetail.KodAplikace.ToString();
                    dpDetailOd.SelectedDate = _aplDetail.PlatnostOd;
                    txtDetailOd.Text = _aplDetail.DuvodOd;
                    dpDetailDo.SelectedDate = _aplDetail.PlatnostDo;
                    txtDetailDo.Text = _aplDetail.DuvodDo;

                    // The second argument is the negation of the checkbox state. The same query is
                    // repeated in checkDetailAplPlatneZaznamy_Checked and
                    // btnDetailAplRefresh_Click.
                    dgZamestnanci.ItemsSource = _aplDetail.DejPristupujiciUzivatelePodleInternichRoli(_aplDetail.IdAplikace, !Convert.ToBoolean(checkDetailAplPlatneZaznamy.IsChecked), false);
                    // Reuses the click handler to load the audit log. Neither argument is read
                    // there, so nulls are passed.
                    btnRefreshAuditLog_Click(null, null);
                }
            }
        }

        /// <summary>
        /// change visibility of usercontrol's parts
        /// </summary>
        private void zmenZobrazeni()
        {
            // Each mode shows only its own tabs and selects one of them. A value outside these
            // three changes nothing.
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                // The audit log tab is visible only in detail mode, alongside the detail tab.
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;
                // The list mode reloads the grid before selecting its tab, so the data is current
                // each time the list is shown.
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Texts come from two resource sets. The add and detail tabs use the same label strings
        /// for matching fields.
        /// </summary>
        private void naplnTexty()
        {
            lblTitle.Content = Client.Properties.Resources.ucAppNadpis;

            tabList.Header = Client.Properties.Resources.ucAppTabSeznam;
            tabAdd.Header = Client.Properties.Resources.ucAppTabPridat;
            tabDetail.Header = Client.Properties.Resources.ucAppTabDetail;

            tabAuditLog.Header = Client.Properties.Resources.ucTabAuditLog;

            lblAddNazev.Content = Syvafen.IDM.Properties.Resources.DetailAppNazev;
            lblDetailNazev.Content = Syvafen.IDM.Properties.Resources.DetailAppNazev;

            lblAddCharakteristika.Content = Syvafen.IDM.Properties.Resources.DetailAppCharakteristika;
            lblDetailCharakteristika.Content = Syvafen.IDM.Properties.Resources.DetailAppCharakteristika;

            lblAddKodAplikace.Content = Syvafen.IDM.Properties.Resources.DetailAppKod;
            lblDetailKodAplikace.Content = Syvafen.IDM.Properties.Resources.DetailAppKod;

            lblAddPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;
            lblDetailPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;

            lblAddPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;
            lblDetailPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;

            lblAddDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;
            lblDetailDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;

            lblAddDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;
            lblDetailDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;
            checkPlatneZaznamy.Content = Client.Properties.Resources.ZobrazitNeplatneZaznamy;
        }

        #endregion

        #region Built-in events definitions

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Loads the audit entries of class Aplikace for the current record's IdAplikace.
            var audityMsgBox = Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.Aplikace, _aplDetail.IdAplikace);
            dgAuditLog.ItemsSource = audityMsgBox;
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // Depends on the zpetNaDetail flag given to the constructor.
            if (_vratitZpetNaDetail)
            {
                DockPanel dpLayout = this.Parent as DockPanel;
                dpLayout.Children.Clear();
                dpLayout.Children.Add(new ucAis(enTypZobrazeni.Detail, _aisDetail.Ovm, _aisDetail, true));
            }
            else
            {
                // Switching to list mode also reloads the grid inside zmenZobrazeni.
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // Shows only the add tab. The add form keeps whatever values it last held.
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Reloads with the current checkbox state and keeps the current tab.
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // Reads IsChecked instead of relying on the event itself to supply the value.
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // Tabs are set up on Loaded instead of in the constructor, so reattaching the control
            // applies the mode again.
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Resets the mode so a later Loaded shows the starting tabs again, not the last one
            // used.
            _typZobrazeni = _defaultZobrazeni;
        }

        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Logs the id, code and name of the record being disabled before the call to Disable.
            new TraceLog().TraceAction(string.Format("EmployeeID = {0}, Disabling application {1} {2} {3}",
                Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                _aplDetail.IdAplikace,
                _aplDetail.KodAplikace,
                _aplDetail.NazevAplikace),
            "ucAplikace.Disable",
            enTraceLineType.Info);

            // Passed by ref, so Disable can replace the instance held in _aplDetail.
            new AplikaceData().Disable(ref _aplDetail);

            //refresh
            DockPanel dpLayout = this.Parent as DockPanel;
            dpLayout.Children.Clear();
            // Rebuilds the AIS detail page with true as the last argument, as the save path does.
            dpLayout.Children.Add(new ucAis(enTypZobrazeni.Detail, _aisDetail.Ovm, _aisDetail, true));
        }

        #endregion

        private void checkDetailAplPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // Reloads the users grid with the same arguments naplnDetail uses.
            dgZamestnanci.ItemsSource = _aplDetail.DejPristupujiciUzivatelePodleInternichRoli(_aplDetail.IdAplikace, !Convert.ToBoolean(checkDetailAplPlatneZaznamy.IsChecked), false);
        }

        private void btnDetailAplRefresh_Click(object sender, RoutedEventArgs e)
        {
            // Same query as the checkbox handler, for a manual refresh.
            dgZamestnanci.ItemsSource = _aplDetail.DejPristupujiciUzivatelePodleInternichRoli(_aplDetail.IdAplikace, !Convert.ToBoolean(checkDetailAplPlatneZaznamy.IsChecked), false);
        }
    }
}
