/*
 * A WPF control that lists, adds, shows and invalidates Stanoviste records for one OVM, using tabs
 * for the list, add form, detail form and audit log. The mode field _typZobrazeni decides which
 * tabs zmenZobrazeni shows, and naplnDetail branches on the same field, so the mode must be set
 * before a record is loaded into the forms. The current record is held in _stanovisteDetail and is
 * shared by save, invalidate, audit log and back navigation. After a save, btnZpet_Click either
 * returns to the list or replaces this control in its parent DockPanel with a ucMistnosti detail
 * view. Leaving the list mode when a structure id was given also swaps the control out, this time
 * for ucFyzickaStruktura.
 */
using System; 
using System.Windows; 
using System.Windows.Controls; 
using System.Windows.Input; 
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Extensions;
using Syvafen.IDM.Data;
using Syvafen.IDM.Business;
using Syvafen.ORS.Business;
using Syvafen.ORS.Data;
using Syvafen.Data;
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Business.UserControlEvents;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucStanoviste.xaml
    /// </summary>
    public partial class ucStanoviste : UserControl
    {
        #region Translations

        /// <summary>
        /// Sets tab headers, field labels and the checkbox caption from resource strings, using the
        /// control's own resources and the ORS ones. The Add and Detail label pairs share a string
        /// each.
        /// </summary>
        private void naplnTexty()
        {
            this.lblTitle.Content = Properties.Resources.ucStanovisteNadpis;

            this.tabList.Header= Properties.Resources.ucStanovisteTabSeznam;
            this.tabAdd.Header = Properties.Resources.ucStanovisteTabPridat;
            this.tabDetail.Header = Properties.Resources.ucStanovisteTabDetail;
            this.tabAuditLog.Header = Properties.Resources.ucTabAuditLog;

            #region Nadpis sloupců a popisků

            this.lblAddNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
            this.lblDetailNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
            this.lblAddMistnost.Content = Syvafen.ORS.Properties.Resources.Mistnost;
            this.lblDetailMistnosti.Content = Syvafen.ORS.Properties.Resources.Mistnost;
            this.lblAddPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblDetailPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblAddPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblDetailPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblAddDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblDetailDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblAddDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;
            this.lblDetailDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;

            #endregion

            this.checkPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
        }

        #endregion

        #region Promenne

        /// <summary>
        /// Current mode. Unloaded resets it to _defaultZobrazeni, so the next Loaded opens in the
        /// mode given to the constructor.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Record shown or edited in the Detail tab. Save, invalidate, audit log refresh and back
        /// navigation all read it, so those paths expect it to be non-null.
        /// </summary>
        private Stanoviste _stanovisteDetail;
        private OVM _ovm;
        /// <summary>
        /// When set, switching to Prehled replaces this control with ucFyzickaStruktura instead of
        /// showing the list tab, and the value is passed on to the controls it is swapped for.
        /// </summary>
        private int? _strukturaId;
        /// <summary>
        /// When true, back navigation after a save opens the record's Mistnost in ucMistnosti
        /// instead of returning to the list tab.
        /// </summary>
        private bool _vratitZpetNaDetail;

        #endregion

        #region Konstruktor

        /// <summary>
        /// Kostruktor obsahující definici zobrazení uživatelského controlu
        /// </summary>
        /// <param name="typZobrazeni">Typ zobrazení</param>
        /// <param name="ovm"></param>
        /// <param name="strukturaId">Navazující id povolené konkrétní strukturu OVM</param>
        public ucStanoviste(enTypZobrazeni typZobrazeni, OVM ovm, Stanoviste stanoviste, bool zpetNaDetail, int? strukturaId = null)
        {
            InitializeComponent();

            // Must follow InitializeComponent, because the named labels and tabs do not exist
            // before it runs.
            this.naplnTexty();

            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _ovm = ovm;
            _vratitZpetNaDetail = zpetNaDetail;
            // A passed record is only stored here; UserControl_Loaded later fills the forms from
            // it.
            if (stanoviste != null)
                _stanovisteDetail = stanoviste;
            _strukturaId = strukturaId ?? null;
        }

        #endregion

        #region Metody

        private void refreshStanoviste(Boolean zobrazitNeplatneZaznamy)
        {
            // Replaces the grid's source with a fresh query for this OVM's Stanoviste; the flag
            // decides whether invalid records are included.
            this.dgStanoviste.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamStanovist(zobrazitNeplatneZaznamy, _ovm.IdOVM, null);
        }

        private void PridatBudovuContext_Click(object sender, RoutedEventArgs e)
        {
            
        }

        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // The selected item is cast, so the grid must be bound to Stanoviste items, as
            // refreshStanoviste does.
            var selectedRowOVM = (Stanoviste)this.dgStanoviste.SelectedItem;
            if (selectedRowOVM != null)
            {
                // The mode is set before naplnDetail because naplnDetail only fills the Detail
                // form when the mode is already Detail.
                this._typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
                this.naplnDetail(selectedRowOVM);
                // Marks the double-click handled so it does not bubble further up the visual tree.
                e.Handled = true;
            }
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (this._stanovisteDetail != null)
                {
                    // A name and a room with a non-zero id are required. For example, a selected
                    // Mistnost with IdMistnost 0 is rejected here before anything is written to
                    // the record.
                    if (string.IsNullOrEmpty(this.txtDetailNazev.Text) || this.cbDetailMistnosti.SelectedItem == null || ((Mistnost)this.cbDetailMistnosti.SelectedItem).IdMistnost == 0)
                    {
                        MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.",
                            "Chybně vyplněný formulář",
                            MessageBoxButton.OK,
                            MessageBoxImage.Hand);
                        return;
                    }
                    this._stanovisteDetail.Nazev = this.txtDetailNazev.Text;
                    this._stanovisteDetail.PlatnostOd = dpDetaildOd.SelectedDate;
                    this._stanovisteDetail.DuvodOd = this.txtDetailDuvodOd.Text;
                    this._stanovisteDetail.PlatnostDo = dpDetailDo.SelectedDate;
                    this._stanovisteDetail.DuvodDo = this.txtDetailDuvodDo.Text;
                    // After the check above, a room is always selected here; the employee,
                    // however, falls back to 0 when that combo is empty or has no selection.
                    this._stanovisteDetail.IdMistnost = cbDetailMistnosti.Items.Count != 0 && cbDetailMistnosti.SelectedItem != null ? ((Mistnost)this.cbDetailMistnosti.SelectedItem).IdMistnost : 0;
                    this._stanovisteDetail.IdZamestnanec = cbDetailZamestnanec.Items.Count != 0 && cbDetailZamestnanec.SelectedItem != null ? ((Zamestnanec)this.cbDetailZamestnanec.SelectedItem).IdZamestnanec : 0;
                    this._stanovisteDetail.Ulozit();
                    // The handler ignores its arguments, so null is passed. It either shows the
                    // refreshed list or navigates to the room detail.
                    btnZpet_Click(null, null);
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                // Errors from validation-free steps such as Ulozit are shown in a dialog, and the
                // view stays on the detail form.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Objekt only serves as a type marker: its runtime type chooses the source list (Funkce or
        /// active employees) and the id property to match. Other types leave the items unchanged.
        /// </summary>
        private void NaplnDetailKomboBox(object Objekt, ComboBox kombo, int? idObjekt)
        {
            try
            {
                if (Objekt.GetType() == typeof(Funkce))
                {
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkci(false, _ovm.IdOVM, null, null, null, true);
                }
                if (Objekt.GetType() == typeof(Zamestnanec))
                {
                    kombo.ItemsSource = Syvafen.IDM.Business.Zamestnanec.GetListOfActiveEmployees();
                }
            }
            catch (Exception ex)
            {
                // Resets the cursor in case a caller set it to Wait before the load failed; the
                // selection loop below still runs on whatever items the combo holds.
                this.Cursor = Cursors.Arrow;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }


            // Selection rule: a null or 0 id selects the first item, otherwise the item with a
            // matching id is selected. If no id matches, the selection stays as it was. For
            // example, id 7 with item ids [3, 7] gives SelectedIndex 1. An empty list leaves the
            // combo unselected.
            for (int i = 0; i < kombo.Items.Count; i++)
            {

                if (idObjekt == null || idObjekt == 0)
                {
                    kombo.SelectedIndex = 0;
                    break;
                }
                if (Objekt.GetType() == typeof(Funkce) && ((Funkce)kombo.Items[i]).IdFunkce == idObjekt)
                {
                    kombo.SelectedIndex = i;
                    break;
                }
                if (Objekt.GetType() == typeof(Zamestnanec) && ((Zamestnanec)kombo.Items[i]).IdZamestnanec == idObjekt)
                {
                    kombo.SelectedIndex = i;
                    break;
                }
            }
        }

        private void naplnTextboxyUmisteni(enTypZobrazeni zobrazeniTyp, int? idMistnost)
        {
            // Both form sets are cleared first, so a missing room, or a mode other than Detail or
            // Novy, leaves empty boxes rather than values from a previous room.
            this.txtDetailBudova.Clear();
            this.txDetailCastBudovy.Clear();
            this.txtDetailAreal.Clear();

            this.txtAddBudova.Clear();
            this.txtAddCastBudovy.Clear();
            this.txtAddAreal.Clear();

            if (idMistnost == null || idMistnost == 0)
                return;

            this.Cursor = Cursors.Wait;
            // Loads the room by its id, with a wait cursor while the load runs. Building, building
            // part and area names are then read through its navigation properties.
            var mistnost = new Mistnost(idMistnost.Value);
            this.Cursor = Cursors.Arrow;

            if (zobrazeniTyp == enTypZobrazeni.Detail)
            {
                this.txtDetailBudova.Text = mistnost.Budova.Nazev;
                this.txDetailCastBudovy.Text = mistnost.CastBudovy.Nazev;
                this.txtDetailAreal.Text = mistnost.Budova.Areal.Nazev;
            }
            if (zobrazeniTyp == enTypZobrazeni.Novy)
            {
                this.txtAddBudova.Text = mistnost.Budova.Nazev;
                this.txtAddCastBudovy.Text = mistnost.CastBudovy.Nazev;
                this.txtAddAreal.Text = mistnost.Budova.Areal.Nazev;
            }
        }

        /// <summary>
        /// Stores the record as _stanovisteDetail and fills the form that matches the current mode.
        /// In Prehled mode only the record is stored.
        /// </summary>
        private void naplnDetail(Stanoviste stanoviste)
        {
            if (stanoviste != null)
            {
                _stanovisteDetail = stanoviste;
                if (_typZobrazeni == enTypZobrazeni.Detail)
                {
                    this.txtDetailNazev.Text = _stanovisteDetail.Nazev;
                    this.dpDetaildOd.SelectedDate = _stanovisteDetail.PlatnostOd;
                    this.txtDetailDuvodOd.Text = _stanovisteDetail.DuvodOd;
                    this.dpDetailDo.SelectedDate = _stanovisteDetail.PlatnostDo;
                    this.txtDetailDuvodDo.Text = _stanovisteDetail.DuvodDo;

                    this.Cursor = Cursors.Wait;
                    // The room list for this OVM is reloaded on every call, then the record's room
                    // is selected with the same first-item fallback used by NaplnDetailKomboBox.
                    this.cbDetailMistnosti.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamMistnosti(false, _ovm.IdOVM, null, null);
                    for (int i = 0; i < this.cbDetailMistnosti.Items.Count; i++)
                    {
                        if (_stanovisteDetail.IdMistnost == null || _stanovisteDetail.IdMistnost == 0)
                        {
                            this.cbDetailMistnosti.SelectedIndex = 0;
                            break;
                        }
                        if (((Mistnost)this.cbDetailMistnosti.Items[i]).IdMistnost == _stanovisteDetail.IdMistnost)
                        {
                            this.cbDetailMistnosti.SelectedIndex = i;
                            break;
                        }
                    }
                    // Fills the read-only building, part and area boxes for the record's room in
                    // the Detail form.
                    this.naplnTextboxyUmisteni(enTypZobrazeni.Detail, _stanovisteDetail.IdMistnost);
                    this.NaplnDetailKomboBox(new Zamestnanec(), this.cbDetailZamestnanec, _stanovisteDetail.IdZamestnanec);
                    // The employee is only shown in detail mode and cannot be changed there,
                    // though the save still writes back the selected item's id.
                    cbDetailZamestnanec.IsEnabled = false;

                    // Called with null arguments. It needs _stanovisteDetail, which is assigned at
                    // the top of this method.
                    btnRefreshAuditLog_Click(null, null);
                    this.Cursor = Cursors.Arrow;
                    // Returns so the Novy branch below is skipped.
                    return;
                }
                if (_typZobrazeni == enTypZobrazeni.Novy)
                {
                    this.Cursor = Cursors.Wait;
                    // The extra argument is true only when the record has no room yet.
                    this.cbAddMistnost.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamMistnosti(false, _ovm.IdOVM, null, null, _stanovisteDetail.IdMistnost == null);
                    for (int i = 0; i < this.cbAddMistnost.Items.Count; i++)
                    {
                        if (_stanovisteDetail.IdMistnost == null || _stanovisteDetail.IdMistnost == 0)
                        {
                            this.cbAddMistnost.SelectedIndex = 0;
                            break;
                        }
                        if (((Mistnost)this.cbAddMistnost.Items[i]).IdMistnost == _stanovisteDetail.IdMistnost)
                        {
                            this.cbAddMistnost.SelectedIndex = i;
                            break;
                        }
                    }
                    // An id of 0 makes NaplnDetailKomboBox select the first employee.
                    this.NaplnDetailKomboBox(new Zamestnanec(), this.cbAddZamestnanec, 0);
                    cbDetailZamestnanec.IsEnabled = true;
                    this.Cursor = Cursors.Arrow;
                }
            }
        }
        
        private void zmenZobrazeni()
        {
            // With a structure id, the list view is not shown here. This control is removed from
            // its parent DockPanel and replaced by ucFyzickaStruktura, so the Parent must be a
            // DockPanel.
            if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
            {
                DockPanel p = this.Parent as DockPanel;
                p.Children.Clear();
                p.Children.Add(new ucFyzickaStruktura(_ovm, 10, _strukturaId));
            }
            else if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                // Focus is queued at Input priority so it runs after the newly visible Add tab has
                // been processed. Calling Focus directly could hit a control that is not yet
                // shown.
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input,
                     (System.Threading.ThreadStart)delegate()
                     {
                         this.txtAddNazev.Focus();
                     });
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Visible;
                // The list is requeried each time it is shown, so saves and invalidations made in
                // other tabs appear.
                this.refreshStanoviste(this.checkPlatneZaznamy.IsChecked.ToBool());
                this.tabList.IsSelected = true;
            }
        }

        #endregion

        #region Eventy

        #region UserControl
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            if (this._stanovisteDetail != null)
            {
                // Fills the forms from a record passed to the constructor before the tabs are
                // switched. The mode set in the constructor decides which form is filled.
                this.naplnDetail(this._stanovisteDetail);
            }
            this.zmenZobrazeni();
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Loads audit entries for class Stanoviste with the current record's id. It needs
            // _stanovisteDetail to be non-null.
            this.dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(enTrida.Stanoviste, this._stanovisteDetail.IdStanoviste);
        }
        #endregion

        #region PrehledOVM
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // IsChecked is a nullable bool, and ToBool turns it into the flag that
            // refreshStanoviste expects.
            this.refreshStanoviste(this.checkPlatneZaznamy.IsChecked.ToBool());
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // The mode is set first so naplnDetail fills the Add form for the empty record, and
            // zmenZobrazeni then shows that tab.
            _typZobrazeni = enTypZobrazeni.Novy;
            var stanoviste = new Stanoviste();
            this.naplnDetail(stanoviste);
            this.zmenZobrazeni();
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.refreshStanoviste(this.checkPlatneZaznamy.IsChecked.ToBool());
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // Uses _stanovisteDetail.Mistnost to open that room in ucMistnosti, replacing this
            // control inside the parent DockPanel.
            if (_vratitZpetNaDetail)
            {
                DockPanel p = this.Parent as DockPanel;
            p.Children.Clear();
                p.Children.Add(new ucMistnosti(enTypZobrazeni.Detail, _ovm, _stanovisteDetail.Mistnost, false, _strukturaId));
            }
            else
                {
            // Otherwise it returns to the list, which zmenZobrazeni requeries, or to
            // ucFyzickaStruktura when a structure id is set.
            _typZobrazeni = enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }
        }
        #endregion

        #region CreateOVM
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Same rule as the detail save: a name and a room with a non-zero id are required
                // before a record is built.
                if (string.IsNullOrEmpty(this.txtAddNazev.Text) || this.cbAddMistnost.SelectedItem == null || ((Mistnost)this.cbAddMistnost.SelectedItem).IdMistnost == 0)
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Hand);
                    return;
                }
                var stanoviste = new Stanoviste
                {
                    Nazev = this.txtAddNazev.Text,
                    PlatnostOd = this.dpAddPlatnostOd.SelectedDate,
                    DuvodOd = this.txtAddDuvodOd.Text,
                    PlatnostDo = this.dpAddPlatnostDo.SelectedDate,
                    DuvodDo = this.txtAddDuvodDo.Text,
                    IdMistnost = this.cbAddMistnost.Items.Count != 0 && this.cbAddMistnost.SelectedItem != null ? ((Mistnost)this.cbAddMistnost.SelectedItem).IdMistnost : 0,
                    IdZamestnanec = cbAddZamestnanec.Items.Count != 0 && cbAddZamestnanec.SelectedItem != null ? ((Zamestnanec)this.cbAddZamestnanec.SelectedItem).IdZamestnanec : 0
                };
                // The form is reset only after a successful save, so a failed save keeps the
                // entered values for another attempt.
                stanoviste.Ulozit();
                this.dpAddPlatnostOd.SelectedDate = null;
                this.dpAddPlatnostDo.SelectedDate = null;
                this.txtAddNazev.Clear();
                this.txtAddDuvodOd.Clear();
                this.txtAddDuvodDo.Clear();
                // Selecting the first room raises SelectionChanged, which refills the building,
                // part and area boxes for that room.
                this.cbAddMistnost.SelectedIndex = 0;
                btnZpet_Click(null, null);
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }
        #endregion



        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Restores the mode given to the constructor, so a control that is unloaded and loaded
            // again shows its starting view.
            _typZobrazeni = _defaultZobrazeni;
        }

        #endregion

        #region Comboboxy
        private void ComboBoxControlAddMistnost_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // The null check covers the combo's source being replaced, when no item may be
            // selected. Otherwise the location boxes of the Add form follow the chosen room.
            if (this.cbAddMistnost.SelectedItem != null)
                this.naplnTextboxyUmisteni(enTypZobrazeni.Novy, ((Mistnost)cbAddMistnost.SelectedItem).IdMistnost);
        }
        #endregion


        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Invalidates the current record and always goes to list mode, without the room-detail
            // return used by btnZpet_Click.
            _stanovisteDetail.Zneplatnit();
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

    }
}
