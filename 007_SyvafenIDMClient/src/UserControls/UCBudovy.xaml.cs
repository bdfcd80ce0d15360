/*
 * Hosts a WPF screen for the buildings of one OVM, where the user can list them, open one in
 * detail, edit and save it, add a new one, invalidate it and move on to its parts. The current
 * mode in _typZobrazeni decides which tabs are visible. Each handler sets a mode and then calls
 * zmenZobrazeni, while naplnDetail loads a building into either the detail form or the add form.
 * Moving to another screen replaces the children of the parent DockPanel with a new control. On
 * Loaded the control fills its forms and applies the mode it was built with; on Unloaded it
 * returns to that mode.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Business;
using Syvafen.Core.Data;
using Syvafen.ORS.Data;
using Syvafen.Core.Business;
using Syvafen.ORS.Business;
using SeznamyIdm = Syvafen.IDM.Data.Seznamy;
using OrsResources = Syvafen.ORS.Properties.Resources;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for UCBudovy.xaml
    /// </summary>
    public partial class ucBudovy : UserControl
    {
        /// <summary>
        /// _typZobrazeni is the mode currently shown, and handlers change it. _defaultZobrazeni
        /// keeps the mode passed to the constructor so that UserControl_Unloaded can restore it.
        /// </summary>
        private Client.Business.enTypZobrazeni _typZobrazeni, _defaultZobrazeni;
        /// <summary>
        /// Holds the building shown in the detail or add form, set by the constructor or by
        /// naplnDetail. The save, invalidate, audit log and building-parts handlers read it without
        /// a null check, so they need a building to be loaded.
        /// </summary>
        private Budova _budovaDetail;
        private OVM _ovm;
        /// <summary>
        /// When this has a value and the mode is Centralni, zmenZobrazeni leaves this control for
        /// ucFyzickaStruktura. The value is also handed on to ucCastiBudov and ucArealy.
        /// </summary>
        private int? _strukturaId;
        /// <summary>
        /// When true, the back action opens the detail of the building's areal in ucArealy instead
        /// of returning to this control's list.
        /// </summary>
        private bool _vratitZpetNaDetail = false;


        /// <summary>
        /// Sets the localized captions. The add and detail forms share the same ORS resource
        /// strings, so each pair of labels always shows the same text.
        /// </summary>
        private void naplnTexty()
        {
            this.lblTitle.Content = Properties.Resources.ucBudovaNadpis;
            this.tabList.Header = Properties.Resources.ucBudovaTabSeznam;
            this.tabAdd.Header = Properties.Resources.ucBudovaTabPridat;
            this.tabDetail.Header = Properties.Resources.ucBudovaTabDetail;
            this.tabAuditLog.Header = Properties.Resources.ucTabAuditLog;

            this.lblAddNazev.Content = OrsResources.DetailNazev;
            this.lblDetailNazev.Content = OrsResources.DetailNazev;
            this.lblAddOznaceni.Content = OrsResources.DetailOznaceni;
            this.lblDetailOznaceni.Content = OrsResources.DetailOznaceni;
            this.lblAddPopis.Content = OrsResources.DetailPopis;
            this.lblDetailPopis.Content = OrsResources.DetailPopis;
            this.lblAddAdresa.Content = OrsResources.DetailAdresa;
            this.lblDetailAdresa.Content = OrsResources.DetailAdresa;
            this.lblAddObjem.Content = OrsResources.DetailObjem;
            this.lblDetailObjem.Content = OrsResources.DetailObjem;
            this.lblAddPlocha.Content = OrsResources.DetailPlocha;
            this.lblDetailPlocha.Content = OrsResources.DetailPlocha;
            this.lblAddAreal.Content = OrsResources.Areal;
            this.lblDetailAreal.Content = OrsResources.Areal;
            this.lblAddPlatnostOd.Content = OrsResources.DetailPlatnostOd;
            this.lblDetailPlatnostOd.Content = OrsResources.DetailPlatnostOd;
            this.lblAddPlatnostDo.Content = OrsResources.DetailPlatnostDo;
            this.lblDetailPlatnostDo.Content = OrsResources.DetailPlatnostDo;
            this.lblAddDuvodOd.Content = OrsResources.DetailDuvodOd;
            this.lblDetailDuvodOd.Content = OrsResources.DetailDuvodOd;
            this.lblAddDuvodDo.Content = OrsResources.DetailDuvodDo;
            this.lblDetailDuvodDo.Content = OrsResources.DetailDuvodDo;
            
            this.checkPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
            this.checkDetailCastBudovyPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
            this.tabCastiBudov.Header = OrsResources.CastBudovyMn;
        }

        /// <summary>
        /// Only stores state. Forms are filled and tabs switched later in UserControl_Loaded, once
        /// the control has a parent. A null budova leaves _budovaDetail unset, so Loaded skips
        /// naplnDetail and only applies the mode.
        /// </summary>
        public ucBudovy(Client.Business.enTypZobrazeni typZobrazeni, OVM ovm, Budova budova, bool zpetNaDetail, int? strukturaId = null)
        {
            InitializeComponent();
            naplnTexty();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _ovm = ovm;
            _vratitZpetNaDetail = zpetNaDetail;
            if (budova != null)
            {
                _budovaDetail = budova;
            }
            _strukturaId = strukturaId;
        }

        private void refreshBudovy(bool zobrazitNeplatneZaznamy)
        {
            // Rebinds the buildings grid to the current OVM's buildings. The flag comes from the
            // checkbox whose caption offers to show invalid records.
            this.dgBudovy.ItemsSource = Seznamy.DejSeznamBudov(zobrazitNeplatneZaznamy, _ovm.IdOVM, null, false);
        }

        private void refreshCastiBudovy(int idBudova, bool zobrazitNeplatneZaznamy)
        {
            List<CastBudovy> castBudovy = new List<CastBudovy>();
            castBudovy.Add(new CastBudovy(idBudova));
            // Binds the parts grid to the parts of the given building within the current OVM, with
            // the same invalid-records flag as the building list.
            this.dgCastiBudovy.ItemsSource = Seznamy.DejSeznamCastiBudov(zobrazitNeplatneZaznamy, _ovm.IdOVM, idBudova);
        }

        /// <summary>
        /// Double-clicking a row opens that building in detail. A click that lands where no row is
        /// selected does nothing.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            Budova d = (Budova)dgBudovy.SelectedItem;
            if (d != null)
            {
                // The mode must be Detail before naplnDetail runs, because naplnDetail fills only
                // the form that matches the current mode.
                _typZobrazeni = Business.enTypZobrazeni.Detail;
                naplnDetail(d);
                zmenZobrazeni();
                e.Handled = true;
            }
        }
        private void OnCastiBudovGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            CastBudovy d = (CastBudovy)dgCastiBudovy.SelectedItem;
            if (d != null)
            {
                // Replaces this control inside its hosting DockPanel with the part's detail,
                // passing true so that back in that control has a way to return. This needs the
                // control to sit directly in a DockPanel.
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucCastiBudov(Business.enTypZobrazeni.Detail, _ovm, d, true, _strukturaId));
            }
        }

        /// <summary>
        /// Saves the edited building. An empty name shows a warning and stops before anything is
        /// changed. Otherwise it copies every field into _budovaDetail, calls Ulozit and goes back.
        /// Any exception is shown in the error dialog and leaves the form as the user entered it.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (_budovaDetail != null)
                {
                    if (string.IsNullOrEmpty(txtDetailNazev.Text))
                    {
                        MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                        return;
                    }
                    _budovaDetail.IdOvm = _ovm.IdOVM;
                    _budovaDetail.Nazev = txtDetailNazev.Text;
                    _budovaDetail.Oznaceni = txtDetailOznaceni.Text;
                    _budovaDetail.Popis = txtDetailPopis.Text;
                    // An empty text stores 0 without calling DAKonverze. For example, a cleared
                    // Plocha box saves 0, not null.
                    _budovaDetail.Plocha = (txtDetailPlocha.Text != null && txtDetailPlocha.Text != "") ? DAKonverze.ToDecimal(txtDetailPlocha.Text) : 0;
                    _budovaDetail.Objem = (txtDetailObjem.Text != null && txtDetailObjem.Text != "") ? DAKonverze.ToDecimal(txtDetailObjem.Text) : 0;
                    _budovaDetail.PlatnostOd = dpDetaildOd.SelectedDate;
                    _budovaDetail.DuvodOd = txtDetailDuvodOd.Text;
                    _budovaDetail.PlatnostDo = dpDetailDo.SelectedDate;
                    _budovaDetail.DuvodDo = txtDetailDuvodDo.Text;
                    // With no areal in the list or nothing selected, IdAreal is stored as 0. The
                    // address on the next line follows the same rule.
                    _budovaDetail.IdAreal = (cbDetailAreal.Items.Count > 0 && cbDetailAreal.SelectedItem != null) ? ((Areal)cbDetailAreal.SelectedItem).IdAreal : 0;
                    _budovaDetail.IdAdresa = (cbDetailAdresa.Items.Count > 0 && cbDetailAdresa.SelectedItem != null) ? ((Adresa)cbDetailAdresa.SelectedItem).IdAdresa : 0;
                    // Ulozit runs before navigation. If it throws, btnZpet_Click is never reached
                    // and the user stays on the detail tab.
                    _budovaDetail.Ulozit();
                    // Passes null arguments. btnZpet_Click does not use its sender or event args.
                    btnZpet_Click(null, null);
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Makes the given building current and fills the form for the current mode. In Detail mode
        /// it fills the edit fields, the combos, the audit log and the parts list. In Novy mode it
        /// loads the add combos and switches tabs. In any other mode only _budovaDetail changes.
        /// </summary>
        private void naplnDetail(Budova budova)
        {
            if (budova != null)
            {
                _budovaDetail = budova;
                if (_typZobrazeni == Business.enTypZobrazeni.Detail)
                {
                    this.txtDetailNazev.Text = _budovaDetail.Nazev;
                    this.txtDetailOznaceni.Text = _budovaDetail.Oznaceni;
                    this.txtDetailPopis.Text = _budovaDetail.Popis;
                    this.txtDetailPlocha.Text = _budovaDetail.Plocha.ToString();
                    this.txtDetailObjem.Text = _budovaDetail.Objem.ToString();
                    this.dpDetaildOd.SelectedDate = _budovaDetail.PlatnostOd;
                    this.txtDetailDuvodOd.Text = _budovaDetail.DuvodOd;
                    this.dpDetailDo.SelectedDate = _budovaDetail.PlatnostDo;
                    this.txtDetailDuvodDo.Text = _budovaDetail.DuvodDo;
                    // The areal list is reloaded from Seznamy on every call, so the combo reflects
                    // the current data rather than an earlier load.
                    this.cbDetailAreal.ItemsSource = Seznamy.DejSeznamArealu(false, _ovm.IdOVM, true);
                    for (int i = 0; i < cbDetailAreal.Items.Count; i++)
                    {
                        // A building with no areal (null or 0) selects index 0 on the first pass.
                        // Otherwise the loop looks for a matching id, and if none matches the
                        // selection stays unchanged. An empty list skips the loop entirely, so
                        // nothing is selected.
                        if (_budovaDetail.IdAreal == null || _budovaDetail.IdAreal == 0)
                        {
                            cbDetailAreal.SelectedIndex = 0;
                            break;
                        }
                        if (((Areal)cbDetailAreal.Items[i]).IdAreal == _budovaDetail.IdAreal)
                        {
                            cbDetailAreal.SelectedIndex = i;
                            break;
                        }

                    }
                    // Addresses are chosen the same way as areals: no address selects the first
                    // entry, a matching id selects that entry, and no match leaves the selection
                    // as it was.
                    this.cbDetailAdresa.ItemsSource = Seznamy.DejSeznamAdres(false);
                    for (int i = 0; i < cbDetailAdresa.Items.Count; i++)
                    {
                        if (_budovaDetail.IdAdresa == null || _budovaDetail.IdAdresa == 0)
                        {
                            cbDetailAdresa.SelectedIndex = 0;
                            break;
                        }

                        if (((Adresa)cbDetailAdresa.Items[i]).IdAdresa == _budovaDetail.IdAdresa)
                        {
                            cbDetailAdresa.SelectedIndex = i;
                            break;
                        }

                    }

                    // Both refreshes read _budovaDetail, which is why they run only after it has
                    // been assigned above.
                    btnRefreshAuditLog_Click(null, null);

                    btnDetailCastiBudovyObnovit_Click(null, null);
                }
                else if (_typZobrazeni == Business.enTypZobrazeni.Novy)
                {
                    // For a new building the combos are loaded and, when _budovaDetail carries
                    // ids, preselected. The address is searched for only in the branch where the
                    // building has a nonzero areal.
                    this.cbAddAreal.ItemsSource = Seznamy.DejSeznamArealu(false, _ovm.IdOVM, true);
                    this.cbAddAdresa.ItemsSource = Seznamy.DejSeznamAdres(false);
                    if (_budovaDetail != null)
                    {
                        if (_budovaDetail.IdAreal == null || _budovaDetail.IdAreal == 0)
                            cbAddAreal.SelectedIndex = 0;
                        else
                        {
                            for (int i = 0; i < cbAddAreal.Items.Count; i++)
                            {
                                if (((Areal)cbAddAreal.Items[i]).IdAreal == _budovaDetail.IdAreal)
                                {
                                    cbAddAreal.SelectedItem = cbAddAreal.Items[i];
                                    break;
                                }
                            }

                            for (int i = 0; i < cbAddAdresa.Items.Count; i++)
                            {
                                if (((Adresa)cbAddAdresa.Items[i]).IdAdresa == _budovaDetail.IdAdresa)
                                {
                                    cbAddAdresa.SelectedItem = cbAddAdresa.Items[i];
                                    break;
                                }
                            }
                        }
                    }
                    // Callers in Novy mode, such as btnPridat_Click and Loaded, call zmenZobrazeni
                    // again afterwards, which repeats the same tab switch.
                    zmenZobrazeni();
                }
            }
        }

        /// <summary>
        /// Shows only the tabs that belong to the current mode. In Centralni mode with a structure
        /// id set, it instead replaces the whole control with the physical structure view.
        /// </summary>
        private void zmenZobrazeni()
        {
            // Centralni together with _strukturaId takes the user back to ucFyzickaStruktura and
            // returns at once, so the list tab is never shown in that case.
            if (_typZobrazeni == Business.enTypZobrazeni.Centralni && _strukturaId != null)
            {
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucFyzickaStruktura(_ovm, 3, _strukturaId));
                return;
            }

            // Add mode shows only the add tab. Focus on the name box is posted through the
            // Dispatcher at Input priority so that it runs after the tab switch has been
            // processed, not during it.
            if (_typZobrazeni == Business.enTypZobrazeni.Novy)
            {
                this.tabDetail.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Collapsed;
                this.tabAuditLog.Visibility = Visibility.Collapsed;
                this.tabAdd.Visibility = Visibility.Visible;
                this.tabAdd.IsSelected = true;
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input, new System.Threading.ThreadStart(delegate { this.txtAddNazev.Focus(); }));
            }
            else if (_typZobrazeni == Business.enTypZobrazeni.Detail)
            {
                // Detail mode shows the detail and audit log tabs and hides the list and add tabs.
                this.tabAdd.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Collapsed;
                this.tabAuditLog.Visibility = Visibility.Visible;
                this.tabDetail.Visibility = Visibility.Visible;
                this.tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == Business.enTypZobrazeni.Centralni)
            {
                // Without a structure id, Centralni shows the list and reloads it, using the
                // current state of the invalid-records checkbox.
                this.tabAdd.Visibility = Visibility.Collapsed;
                this.tabDetail.Visibility = Visibility.Collapsed;
                this.tabAuditLog.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Visible;
                refreshBudovy(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
                this.tabList.IsSelected = true;
            }
        }


        /// <summary>
        /// The building passed to the constructor is loaded first, and then the constructor's mode
        /// is applied. In Detail mode this order matters, because naplnDetail does not switch tabs
        /// there.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            if (_budovaDetail != null)
            {
                naplnDetail(_budovaDetail);
            }
            zmenZobrazeni();

        }

        /// <summary>
        /// Leaves the form. It either opens the areal of _budovaDetail in ucArealy, which needs a
        /// loaded building, or switches this control to Prehled and reapplies the tabs.
        /// </summary>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            if (_vratitZpetNaDetail == true)
            {
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucArealy(Business.enTypZobrazeni.Detail, _ovm, _budovaDetail.Areal, false, _strukturaId));
            }
            else
            {
                _typZobrazeni = Business.enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        /// <summary>
        /// Reloads the parts grid for _budovaDetail using the parts checkbox. It is also called by
        /// naplnDetail with null arguments.
        /// </summary>
        private void btnDetailCastiBudovyObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshCastiBudovy(_budovaDetail.IdBudova, Convert.ToBoolean(checkDetailCastBudovyPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Starts a new building part that already carries this building's id and address, then
        /// swaps this control for ucCastiBudov in Novy mode. The building combo is disabled so the
        /// part cannot be moved to another building.
        /// </summary>
        private void btnDetailCastiBudovyPridat_Click(object sender, RoutedEventArgs e)
        {
            CastBudovy castBudovy = new CastBudovy();
            castBudovy.IdBudova = _budovaDetail.IdBudova;
            castBudovy.IdAdresa = _budovaDetail.IdAdresa;
            DockPanel panel = this.Parent as DockPanel;
            panel.Children.Clear();
            this._vratitZpetNaDetail = false;
            ucCastiBudov ucCastiBudov = new ucCastiBudov(Business.enTypZobrazeni.Novy, _ovm, castBudovy, true);
            ucCastiBudov.cbAddBudovy.IsEnabled = false;
            panel.Children.Add(ucCastiBudov);
            e.Handled = true;
        }

        /// <summary>
        /// Loads the audit entries recorded for the Budova class under the current building's id.
        /// </summary>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            dgAuditLog.ItemsSource = SeznamyIdm.DejAuditLog(Core.Data.enTrida.Budova, _budovaDetail.IdBudova);
        }

        /// <summary>
        /// Creates a new building from the add form. The name is required. Plocha and Objem fall
        /// back to 0, and the address falls back to 0 when none is selected. After saving, the
        /// fields are cleared and the control goes back.
        /// </summary>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (string.IsNullOrEmpty(txtAddNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                // The areal is taken from the selected combo item. If nothing is selected, reading
                // IdAreal throws, and the catch below shows the error without saving.
                Budova _budova = new Budova() { IdOvm = _ovm.IdOVM, IdAreal = ((Areal)cbAddAreal.SelectedItem).IdAreal, Nazev = txtAddNazev.Text, Oznaceni = txtAddOznaceni.Text, Popis = txtAddPopis.Text };
                _budova.Plocha = (txtAddPlocha.Text != null && txtAddPlocha.Text != "") ? DAKonverze.ToDecimal(txtAddPlocha.Text) : 0;
                _budova.Objem = (txtAddObjem.Text != null && txtAddObjem.Text != "") ? DAKonverze.ToDecimal(txtAddObjem.Text) : 0;
                _budova.PlatnostOd = dpAddPlatnostOd.SelectedDate;
                _budova.DuvodOd = txtAddDuvodOd.Text;
                _budova.PlatnostDo = dpAddPlatnostDo.SelectedDate;
                _budova.DuvodDo = txtAddDuvodDo.Text;
                _budova.IdAdresa = (cbAddAdresa.Items.Count > 0 && cbAddAdresa.SelectedItem != null) ? ((Adresa)cbAddAdresa.SelectedItem).IdAdresa : 0;
                _budova.Ulozit();
                // Text and date fields are cleared only after a successful Ulozit, so the add tab
                // starts empty next time. The combo selections are not reset.
                dpAddPlatnostOd.SelectedDate = null;
                dpAddPlatnostDo.SelectedDate = null;
                txtAddNazev.Clear();
                txtAddOznaceni.Clear();
                txtAddPopis.Clear();
                txtAddDuvodOd.Clear();
                txtAddDuvodDo.Clear();
                txtAddObjem.Clear();
                txtAddPlocha.Clear();
                btnZpet_Click(null, null);
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Guarded because the checkbox event can fire before any building has been loaded into
        /// _budovaDetail.
        /// </summary>
        private void checkDetailCastiBudovyPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            if (_budovaDetail != null)
                refreshCastiBudovy(_budovaDetail.IdBudova, Convert.ToBoolean(checkDetailCastBudovyPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Reads IsChecked again instead of assuming a value, so the refresh always matches the
        /// checkbox's current state.
        /// </summary>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            refreshBudovy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Switches to add mode with a fresh Budova. naplnDetail loads and preselects the add
        /// combos, and then the tabs are applied.
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = Business.enTypZobrazeni.Novy;
            Budova budova = new Budova();
            naplnDetail(budova);
            zmenZobrazeni();
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshBudovy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Restores the constructor's mode so that the same instance starts in that mode if it is
        /// loaded again.
        /// </summary>
        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = _defaultZobrazeni;
        }

        /// <summary>
        /// Calls Zneplatnit on the loaded building and then switches to Prehled. It needs
        /// _budovaDetail to be set.
        /// </summary>
        private void btnZneplatnit_Click(object sender, System.Windows.RoutedEventArgs e)
        {
            this._budovaDetail.Zneplatnit();
            _typZobrazeni = Business.enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }
    }
}
