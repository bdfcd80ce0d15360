/*
 * Drives one WPF view for CastBudovy records that belong to one OVM. The view switches between
 * list, add, detail and audit-log tabs, and can hand its host DockPanel over to ucMistnosti,
 * ucBudovy or ucFyzickaStruktura. The mode lives in _typZobrazeni: handlers set it, call
 * naplnDetail to fill the Add or Detail inputs from _castBudovyDetail, then call zmenZobrazeni to
 * show the matching tabs. On Loaded the control fills inputs for any record passed to the
 * constructor and applies the starting mode, and on Unloaded the mode goes back to that starting
 * value. Saving goes through the item's Ulozit, after which btnPridatZpet_Click uses
 * _vratitZpetNaDetail to choose where to go.
 */
using Syvafen.Core.Data;
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucCastiBudov.xaml
    /// </summary>
    public partial class ucCastiBudov : UserControl
    {

        /// <summary>
        /// Current mode. naplnDetail and zmenZobrazeni both branch on it, so handlers must set it
        /// before they call either one.
        /// </summary>
        Business.enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode given to the constructor. Unloaded restores it, so the control starts in that mode
        /// again if it is loaded anew.
        /// </summary>
        Business.enTypZobrazeni _defaultZobrazeni;

        /// <summary>
        /// Record being shown or edited. The save, invalidate, audit-log and room handlers all read
        /// it, and the audit-log and room handlers use its members directly, so they expect it to
        /// be set first.
        /// </summary>
        Syvafen.ORS.Business.CastBudovy _castBudovyDetail = null;
        /// <summary>
        /// Its IdOVM is passed to every list query in this control.
        /// </summary>
        Syvafen.IDM.Business.OVM _ovm;
        /// <summary>
        /// Passed on to the controls this one swaps in. When set, returning to Prehled shows
        /// ucFyzickaStruktura instead of tabList.
        /// </summary>
        private int? _strukturaId;
        /// <summary>
        /// Decides where btnPridatZpet_Click goes after a save or a back action: true swaps in
        /// ucBudovy for the record's Budova, false returns to the list mode.
        /// </summary>
        private bool _vratitZpetNaDetail;

        #region kontrolky

        //obecné
        private void naplnTexty()
        {
            // Add and Detail labels for the same field share one resource, so changing that
            // resource changes both tabs. This must run after InitializeComponent, because the
            // named controls exist only from then on.
            this.lblTitle.Content = Properties.Resources.ucCastBudovyNadpis;
            this.tabList.Header = Properties.Resources.ucCastBudovyTabSeznam;
            this.tabAdd.Header = Properties.Resources.ucCastBudovyTabPridat;
            this.tabDetail.Header = Properties.Resources.ucCastBudovyTabDetail;
            this.tabAuditLog.Header = Properties.Resources.ucTabAuditLog;

            this.lblAddNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
            this.lblDetailNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;

            this.lblAddOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
            this.lblDetailOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
            this.lblAddPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;
            this.lblDetailPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;

            this.lblAddAdresa.Content = Syvafen.ORS.Properties.Resources.DetailAdresa;
            this.lblDetailAdresa.Content = Syvafen.ORS.Properties.Resources.DetailAdresa;

            this.lblAddObjem.Content = Syvafen.ORS.Properties.Resources.DetailObjem;
            this.lblDetailObjem.Content = Syvafen.ORS.Properties.Resources.DetailObjem;
            this.lblAddPlocha.Content = Syvafen.ORS.Properties.Resources.DetailPlocha;
            this.lblDetailPlocha.Content = Syvafen.ORS.Properties.Resources.DetailPlocha;
            this.lblAddBudovy.Content = Syvafen.ORS.Properties.Resources.Budova;
            this.lblDetailBudova.Content = Syvafen.ORS.Properties.Resources.Budova;
            this.lblAddPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblDetailPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblAddPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblDetailPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblAddDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblDetailDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblAddDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;
            this.lblDetailDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;

            this.checkPlatneZaznamy.Content = (Properties.Resources.ZobrazitNeplatneZaznamy);
            this.checkDetailMistnostiPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
            this.tabCastiBudov.Header = Syvafen.ORS.Properties.Resources.MistnostMn;
        }

        /// <summary>
        /// Only stores state. Inputs are filled later in UserControl_Loaded, so the record and mode
        /// given here take effect once the control is loaded. A null castBudovy leaves
        /// _castBudovyDetail null, and Loaded then skips naplnDetail.
        /// </summary>
        public ucCastiBudov(Business.enTypZobrazeni typZobrazeni, Syvafen.IDM.Business.OVM ovm, Syvafen.ORS.Business.CastBudovy castBudovy, bool zpetNaDetail, int? strukturaId = null)
        {
            InitializeComponent();
            this.naplnTexty();
            this._typZobrazeni = typZobrazeni;
            this._defaultZobrazeni = typZobrazeni;
            this._ovm = ovm;
            this._vratitZpetNaDetail = zpetNaDetail;

            if (castBudovy != null)
            {
                this._castBudovyDetail = castBudovy;
            }
            _strukturaId = strukturaId;
        }

        private void refreshCastiBudov(bool zobrazitNeplatneZaznamy)
        {
            // The flag comes from checkPlatneZaznamy; the other arguments are fixed apart from the
            // OVM id.
            this.dgCastiBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamCastiBudov(zobrazitNeplatneZaznamy, _ovm.IdOVM, null, false);
        }

        private void refreshMistnosti(bool zobrazitNeplatneZaznamy, int? idBudova, int? idCastBudovy)
        {
            // The detail tab uses this to list Mistnost rows for the current record's IdBudova and
            // IdCastBudovy.
            this.dgMistnosti.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamMistnosti(zobrazitNeplatneZaznamy, _ovm.IdOVM, idBudova, idCastBudovy, false);
        }

        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // The mode must become Detail before naplnDetail runs, because naplnDetail fills the
            // Detail inputs only in that mode. A double-click with no selected row does nothing.
            var cBudova = (Syvafen.ORS.Business.CastBudovy)this.dgCastiBudovy.SelectedItem;
            if (cBudova != null)
            {
                _typZobrazeni = Business.enTypZobrazeni.Detail;
                this.naplnDetail(cBudova);
                zmenZobrazeni();
            }
        }

        private void OnMistnostiGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var mistnost = (Syvafen.ORS.Business.Mistnost)this.dgMistnosti.SelectedItem;
            if (mistnost != null)
            {
                // Replaces this control inside its parent DockPanel with a ucMistnosti detail view
                // for the clicked row, passing _ovm and _strukturaId along. The parent is expected
                // to be a DockPanel.
                DockPanel pnlMaster = this.Parent as DockPanel;
                pnlMaster.Children.Clear();
                pnlMaster.Children.Add(new ucMistnosti(Business.enTypZobrazeni.Detail, this._ovm, mistnost, true, _strukturaId));

            }
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Does nothing when no record is loaded. Each failed validation below returns
                // early with a message and leaves the record unchanged.
                if (this._castBudovyDetail != null)
                {
                    if (string.IsNullOrEmpty(this.txtDetailNazev.Text))
                    {
                        MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                        return;
                    }

                    //Modul filtrace vyžaduje na platné vstupní data a nedovolí, aby hodnota NULL byla uložena do databáze
                    //Ošetření budovy pomocí testování objektu
                    if (this.cbDetailBudovy.Items.Count == 0 || this.cbDetailBudovy.SelectedItem == null || ((Syvafen.ORS.Business.Budova)cbDetailBudovy.SelectedItem).IdBudova == 0)
                    {
                        // Reached when the combo is empty, nothing is selected, or the selected
                        // Budova has IdBudova 0. The checks short-circuit left to right, so the
                        // cast runs only on a non-null selection.
                        MessageBox.Show("Budova musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                        return;
                    }

                    //Uložení dat
                    this._castBudovyDetail.Nazev = this.txtDetailNazev.Text;
                    // Values are assigned onto _castBudovyDetail before Ulozit runs. If Ulozit
                    // throws, the edited values stay on the object and the catch below shows the
                    // error.
                    this._castBudovyDetail.Oznaceni = this.txtDetailOznaceni.Text;
                    this._castBudovyDetail.Popis = this.txtDetailPopis.Text;
                    // Empty text gives 0 without calling DAKonverze.ToDecimal; any other text goes
                    // through that conversion.
                    this._castBudovyDetail.Plocha = this.txtDetailPlocha.Text != null && this.txtDetailPlocha.Text != "" ? DAKonverze.ToDecimal(this.txtDetailPlocha.Text) : 0;
                    this._castBudovyDetail.Objem = this.txtDetailObjem.Text != null && this.txtDetailObjem.Text != "" ? DAKonverze.ToDecimal(this.txtDetailObjem.Text) : 0;
                    this._castBudovyDetail.PlatnostOd = this.dpDetaildOd.SelectedDate;
                    this._castBudovyDetail.DuvodOd = this.txtDetailDuvodOd.Text;
                    this._castBudovyDetail.PlatnostDo = this.dpDetailDo.SelectedDate;
                    this._castBudovyDetail.DuvodDo = this.txtDetailDuvodDo.Text;
                    // The validation above already required a selection with a non-zero IdBudova,
                    // so the 0 fallback is not reached on this path.
                    this._castBudovyDetail.IdBudova = this.cbDetailBudovy.Items.Count != 0 && this.cbDetailBudovy.SelectedItem != null ? ((Syvafen.ORS.Business.Budova)this.cbDetailBudovy.SelectedItem).IdBudova : 0;
                    // The address is optional: an empty combo or no selection stores 0.
                    this._castBudovyDetail.IdAdresa = this.cbDetailAdresa.Items.Count != 0 && this.cbDetailAdresa.SelectedItem != null ? ((Syvafen.ORS.Business.Adresa)this.cbDetailAdresa.SelectedItem).IdAdresa : 0;
                    this._castBudovyDetail.Ulozit();
                    // Where to go after saving follows _vratitZpetNaDetail. That handler ignores
                    // its sender and args, so null is passed.
                    btnPridatZpet_Click(null, null);
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                // Any exception from the conversion or from Ulozit is shown with details instead
                // of leaving the event handler.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        #endregion

        #region mechanismus

        /// <summary>
        /// Stores the record, then fills inputs for the current mode only. Detail fills the text
        /// boxes, date pickers, both combo boxes and the audit-log and room grids. Novy fills only
        /// the Add combo boxes. Any other mode just stores the record, and a null argument is
        /// ignored.
        /// </summary>
        private void naplnDetail(Syvafen.ORS.Business.CastBudovy castBudovy)
        {
            if (castBudovy != null)
            {
                this._castBudovyDetail = castBudovy;
                //Naplnění detailu.
                if (_typZobrazeni == Business.enTypZobrazeni.Detail)
                {
                    this.txtDetailNazev.Text = this._castBudovyDetail.Nazev;
                    this.txtDetailOznaceni.Text = this._castBudovyDetail.Oznaceni;
                    this.txtDetailPopis.Text = this._castBudovyDetail.Popis;
                    this.txtDetailPlocha.Text = this._castBudovyDetail.Plocha.ToString();
                    this.txtDetailObjem.Text = this._castBudovyDetail.Objem.ToString();
                    this.dpDetaildOd.SelectedDate = this._castBudovyDetail.PlatnostOd;
                    this.txtDetailDuvodOd.Text = this._castBudovyDetail.DuvodOd;
                    this.dpDetailDo.SelectedDate = this._castBudovyDetail.PlatnostDo;
                    this.txtDetailDuvodDo.Text = this._castBudovyDetail.DuvodDo;


                    // When a Budova object is present, its IdAreal narrows the building list;
                    // otherwise the area argument is null.
                    if (this._castBudovyDetail.Budova != null)
                    {
                        this.cbDetailBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(true, _ovm.IdOVM, _castBudovyDetail.Budova.IdAreal, true);
                    }
                    else
                    {
                        this.cbDetailBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(true, _ovm.IdOVM, null, true);
                    }

                    // Selects the matching building. With IdBudova null or 0, the first pass picks
                    // index 0. An id missing from the list changes no index, and an empty list
                    // selects nothing. Example: IdBudova 7 found at position 2 sets SelectedIndex
                    // to 2.
                    for (int i = 0; i < this.cbDetailBudovy.Items.Count; i++)
                    {
                        if ((this._castBudovyDetail.IdBudova == null) || (this._castBudovyDetail.IdBudova == 0))
                        {
                            //A vybere se standartní záznam.
                            this.cbDetailBudovy.SelectedIndex = 0;
                            break;
                        }
                        if (((Syvafen.ORS.Business.Budova)this.cbDetailBudovy.Items[i]).IdBudova == this._castBudovyDetail.IdBudova)
                        {
                            this.cbDetailBudovy.SelectedIndex = i;
                            break;
                        }
                    }

                    // Addresses are matched by IdAdresa in the same way as buildings, and null or
                    // 0 falls back to the first entry.
                    this.cbDetailAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
                    for (int i = 0; i < this.cbDetailAdresa.Items.Count; i++)
                    {
                        if ((this._castBudovyDetail.IdAdresa == null ||
                            (this._castBudovyDetail.IdAdresa == 0)))
                        {
                            //A vybere se standartní záznam.
                            this.cbDetailAdresa.SelectedIndex = 0;
                            break;
                        }
                        if (((Syvafen.ORS.Business.Adresa)this.cbDetailAdresa.Items[i]).IdAdresa == this._castBudovyDetail.IdAdresa)
                        {
                            this.cbDetailAdresa.SelectedIndex = i;
                            break;
                        }
                    }
                    // Both refreshes read _castBudovyDetail, so they must run after it is assigned
                    // above.
                    btnRefreshAuditLog_Click(null, null);
                    btnDetailMistnostiObnovit_Click(null, null);
                }

                if (_typZobrazeni == Business.enTypZobrazeni.Novy)
                {

                    // In add mode the area filter also needs IdAreal above 0. A Budova with
                    // IdAreal 0 lists buildings without the area argument.
                    if (_castBudovyDetail.Budova != null && _castBudovyDetail.Budova.IdAreal > 0)
                    {
                        this.cbAddBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(false, _ovm.IdOVM, this._castBudovyDetail.Budova.IdAreal, true);
                    }
                    else
                    {
                        this.cbAddBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(false, _ovm.IdOVM, null, true);

                    }

                    // Same selection rule as the Detail combo: null or 0 picks the first entry,
                    // otherwise the entry with the matching IdBudova is chosen.
                    for (int i = 0; i < this.cbAddBudovy.Items.Count; i++)
                    {
                        if (this._castBudovyDetail.IdBudova == null || this._castBudovyDetail.IdBudova == 0)
                        {
                            //A vybere se standartní záznam.
                            this.cbAddBudovy.SelectedIndex = 0;
                            break;
                        }
                        if ((((Syvafen.ORS.Business.Budova)this.cbAddBudovy.Items[i]).IdBudova == this._castBudovyDetail.IdBudova))
                        {
                            this.cbAddBudovy.SelectedIndex = i;
                            break;
                        }
                    }

                    // The address list and its selection mirror the Detail branch.
                    this.cbAddAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
                    for (int i = 0; i < this.cbAddAdresa.Items.Count; i++)
                    {
                        if (this._castBudovyDetail.IdAdresa == null || this._castBudovyDetail.IdAdresa == 0)
                        {
                            //A vybere se standartní záznam.
                            this.cbAddAdresa.SelectedIndex = 0;
                            break;
                        }
                        if (((Syvafen.ORS.Business.Adresa)this.cbAddAdresa.Items[i]).IdAdresa == this._castBudovyDetail.IdAdresa)
                        {
                            this.cbAddAdresa.SelectedIndex = i;
                            break;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Shows the tabs for the current mode. In Prehled with a _strukturaId, it instead swaps
        /// the parent DockPanel content for ucFyzickaStruktura and returns before any tab is
        /// touched. The Novy, Detail and Prehled blocks are separate ifs, but only one of them
        /// matches because the field holds a single value.
        /// </summary>
        private void zmenZobrazeni()
        {

            if (_typZobrazeni == Business.enTypZobrazeni.Prehled && this._strukturaId != null)
            {
                DockPanel pnlMaster = this.Parent as DockPanel;
                pnlMaster.Children.Clear();
                pnlMaster.Children.Add(new ucFyzickaStruktura(_ovm, 4, this._strukturaId, null));
                return;
            }
            if (_typZobrazeni == Business.enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                // Focus is queued at Input priority, so it runs after the dispatcher has handled
                // the layout of the tab that was just made visible.
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input,
                (System.Threading.ThreadStart)delegate ()
                {
                    this.txtAddNazev.Focus();
                });

            }

            if (_typZobrazeni == Business.enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                // Detail also shows the audit-log tab; only Prehled reloads the list grid.
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
            }

            if (_typZobrazeni == Business.enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;
                // The list is reloaded each time this mode is shown, using the current checkbox
                // state. A null IsChecked converts to false.
                this.refreshCastiBudov(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
                this.tabList.IsSelected = true;
            }
        }
        #endregion



        /// <summary>
        /// Fills the inputs before switching tabs, so the first tab shown already has its data.
        /// With no record from the constructor, only the tab switch runs.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            if (_castBudovyDetail != null)
            {
                naplnDetail(_castBudovyDetail);
            }

            this.zmenZobrazeni();
        }
        /// <summary>
        /// Refreshes with the checkbox's new value; Convert.ToBoolean turns a null IsChecked into
        /// false.
        /// </summary>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.refreshCastiBudov(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // The mode is set to Novy first because naplnDetail branches on it. The fresh
            // CastBudovy also replaces _castBudovyDetail, and in this mode naplnDetail fills only
            // the Add combo boxes.
            _typZobrazeni = Business.enTypZobrazeni.Novy;
            var aBudova = new Syvafen.ORS.Business.CastBudovy();
            this.naplnDetail(aBudova);
            zmenZobrazeni();
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.refreshCastiBudov(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Loads audit entries under enTrida.CastBudovy for the current record's IdCastBudovy.
            // naplnDetail calls this as well as its button.
            this.dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.CastBudovy, this._castBudovyDetail.IdCastBudovy);
        }

        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                //Kontrola vstupu.
                if (string.IsNullOrEmpty(this.txtAddNazev.Text))
                {
                    // The checks run in the same order as the detail save: the name first, then a
                    // chosen building with a non-zero IdBudova.
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                //Modul filtrace vyžaduje na platné vstupní data a nedovolí, aby hodnota NULL byla uložena do databáze
                //Ošetření budovy pomocí testování objektu
                if (this.cbAddBudovy.Items.Count == 0 || cbAddBudovy.SelectedItem == null || ((Syvafen.ORS.Business.Budova)cbAddBudovy.SelectedItem).IdBudova == 0)
                {
                    MessageBox.Show("Budova musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                // A new object is built from the Add inputs. It is separate from
                // _castBudovyDetail, which still holds the object that naplnDetail received.
                Syvafen.ORS.Business.CastBudovy castBudovy = new Syvafen.ORS.Business.CastBudovy()
                {
                    Nazev = this.txtAddNazev.Text,
                    Oznaceni = this.txtAddOznaceni.Text,
                    Popis = this.txtAddPopis.Text,
                    Plocha = this.txtAddPlocha.Text != null && this.txtAddPlocha.Text != "" ? DAKonverze.ToDecimal(this.txtAddPlocha.Text) : 0,
                    Objem = this.txtAddObjem.Text != null && this.txtAddObjem.Text != "" ? DAKonverze.ToDecimal(this.txtAddObjem.Text) : 0,
                    PlatnostOd = this.dpAddPlatnostOd.SelectedDate,
                    DuvodOd = this.txtAddDuvodOd.Text,
                    PlatnostDo = this.dpAddPlatnostDo.SelectedDate,
                    DuvodDo = this.txtAddDuvodDo.Text,
                    IdAdresa = this.cbAddAdresa.Items.Count != 0 && this.cbAddAdresa.SelectedItem != null ? ((Syvafen.ORS.Business.Adresa)this.cbAddAdresa.SelectedItem).IdAdresa : 0,
                    IdBudova = this.cbAddBudovy.Items.Count != 0 && this.cbAddBudovy.SelectedItem != null ? ((Syvafen.ORS.Business.Budova)this.cbAddBudovy.SelectedItem).IdBudova : 0
                };
                //Uložení
                castBudovy.Ulozit();
                // Once Ulozit succeeds, these Add inputs are reset so the tab starts blank next
                // time, and both combo boxes go back to their first entry.
                this.dpAddPlatnostOd.SelectedDate = null;
                this.dpAddPlatnostDo.SelectedDate = null;
                this.txtAddNazev.Clear();
                this.txtAddOznaceni.Clear();
                this.txtAddPopis.Clear();
                this.txtAddDuvodOd.Clear();
                this.txtAddDuvodDo.Clear();
                this.cbAddBudovy.SelectedIndex = 0;
                this.cbAddAdresa.SelectedIndex = 0;

                btnPridatZpet_Click(null, null);
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Leaves the Add or Detail tab. With _vratitZpetNaDetail true, it replaces this control
        /// with a ucBudovy detail view for the record's Budova. Otherwise it switches to Prehled,
        /// which shows tabList, or ucFyzickaStruktura when _strukturaId is set.
        /// </summary>
        private void btnPridatZpet_Click(object sender, RoutedEventArgs e)
        {
            if (_vratitZpetNaDetail)
            {
                DockPanel pnlMaster = this.Parent as DockPanel;
                pnlMaster.Children.Clear();
                pnlMaster.Children.Add(new ucBudovy(Business.enTypZobrazeni.Detail, _ovm, this._castBudovyDetail.Budova, false, _strukturaId));
                return;
            }
            else
            {
                _typZobrazeni = Business.enTypZobrazeni.Prehled;
                this.zmenZobrazeni();
            }
        }

        private void btnDetailMistnostiObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Uses the record's IdBudova and IdCastBudovy so only its rooms are listed, filtered
            // by the checkbox state.
            refreshMistnosti(Convert.ToBoolean(this.checkDetailMistnostiPlatneZaznamy.IsChecked), this._castBudovyDetail.IdBudova, this._castBudovyDetail.IdCastBudovy);
        }

        private void btnDetailMistnostiPridat_Click(object sender, RoutedEventArgs e)
        {
            // The new Mistnost gets this record's IdBudova and IdCastBudovy. The matching
            // ucMistnosti combo boxes are disabled below, so those values stay fixed in its add
            // form.
            var aMistnost = new Syvafen.ORS.Business.Mistnost();
            aMistnost.IdBudova = this._castBudovyDetail.IdBudova;
            aMistnost.IdCastBudovy = this._castBudovyDetail.IdCastBudovy;
            // This control is cleared out of the parent DockPanel and replaced by the new
            // ucMistnosti.
            DockPanel mainPanel = this.Parent as DockPanel;
            mainPanel.Children.Clear();
            _vratitZpetNaDetail = false;
            ucMistnosti ucovl = new ucMistnosti(Business.enTypZobrazeni.Novy, _ovm, aMistnost, true, null);
            ucovl.cbAddBudovy.IsEnabled = false;
            ucovl.cbAddCastBudovy.IsEnabled = false;
            mainPanel.Children.Add(ucovl);
            e.Handled = true;
        }

        private void checkDetailMistnostiPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // The same room refresh as the button, run whenever the checkbox changes.
            this.refreshMistnosti(Convert.ToBoolean(this.checkDetailMistnostiPlatneZaznamy.IsChecked), this._castBudovyDetail.IdBudova, this._castBudovyDetail.IdCastBudovy);
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Restores the starting mode, so a later Loaded applies that mode rather than the last
            // one shown.
            this._typZobrazeni = this._defaultZobrazeni;
        }

        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // After Zneplatnit the view returns to Prehled. That reloads the list, or swaps in
            // ucFyzickaStruktura when _strukturaId is set.
            this._castBudovyDetail.Zneplatnit();
            this._typZobrazeni = Business.enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }
    }
}
