/*
 * Runs a WPF screen for managing Funkce records of one OVM, with tabs for the list, the detail
 * with its subordinate functions, employees and audit log, an add form and an add-Uvazek form. The
 * constructor fills the detail or add form from the given Funkce, and the Loaded event then calls
 * zmenZobrazeni, which reads _typZobrazeni to decide which tabs are visible and selected. Every
 * handler that changes the view first assigns _typZobrazeni and then calls zmenZobrazeni.
 * _funkceDetail holds the record opened in the detail tab, and the subordinate, employee, audit
 * and invalidation handlers depend on it being set first. Saves call Ulozit on a Funkce or Uvazek
 * and then go through btnZpet_Click, which uses _vratitZpetNaDetail to pick between the detail tab
 * and the list.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Translators;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Threading;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucFunkce.xaml
    /// </summary>
    public partial class ucFunkce : UserControl
    {
        /// <summary>
        /// Cleared each time naplnFormularDetail or naplnFormularNovy finishes loading a record
        /// into its form, and set at the start of btnDetailSave_Click.
        /// </summary>
        private bool _detailChanged = false;
        private IZamestnanec _prihlasenyZamestnanec;
        /// <summary>
        /// Current view mode. zmenZobrazeni reads it to choose the visible tabs, so it must be
        /// assigned before that call.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// The mode passed to the constructor. UserControl_Unloaded restores it, so the control
        /// starts again in the same view when it is shown again.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// The record shown in the detail tab, assigned only in naplnFormularDetail. Handlers for
        /// subordinate functions, employees, audit log, invalidation and new subordinate functions
        /// dereference it, so a record must have been opened first. btnPridatSaveNovy checks it for
        /// null to decide which grid to reload.
        /// </summary>
        private Funkce _funkceDetail;
        /// <summary>
        /// Template record loaded into the add form by naplnFormularNovy.
        /// </summary>
        private Funkce _funkceNova;
        private OVM _ovm;
        /// <summary>
        /// Tells btnZpet_Click where to go. When true it returns to the detail tab and clears the
        /// flag; when false it returns to the list.
        /// </summary>
        private bool _vratitZpetNaDetail;
        /// <summary>
        /// When not null, the Prehled mode swaps this control out of its parent DockPanel for
        /// ucLogickaStruktura, and naplnFormularDetail also loads the subordinate functions grid.
        /// </summary>
        private int? _strukturaId;

        #region konstruktor
        /// <summary>
        /// Fills a form only when funkce is not null and the mode is Detail or Novy; any other mode
        /// leaves the forms empty. Tab visibility is not set here but later, when Loaded fires.
        /// </summary>
        public ucFunkce(IZamestnanec prihlasenyZamestnanec, enTypZobrazeni typZobrazeni, OVM ovm, Funkce funkce, bool zpetNaDetail, int? strukturaId = null)
        {
            // Must run before the fills below, which write into the named controls that the XAML
            // creates.
            InitializeComponent();

            _prihlasenyZamestnanec = prihlasenyZamestnanec;
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _ovm = ovm;
            _vratitZpetNaDetail = zpetNaDetail;
            _strukturaId = strukturaId;
            // Example: mode Prehled with a non-null funkce fills nothing; the list is loaded when
            // zmenZobrazeni runs on Loaded.
            if (funkce != null)
            {
                if (typZobrazeni == enTypZobrazeni.Detail)
                {
                    naplnFormularDetail(funkce);
                }
                if (typZobrazeni == enTypZobrazeni.Novy)
                {
                    naplnFormularNovy(funkce);
                }
            }
        }
        #endregion

        #region load rozhrani a naplneni dat
        // eventy
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // Applies the tab layout for the starting mode once the control is loaded. With
            // Prehled and a _strukturaId, this is the point where the parent DockPanel is
            // replaced.
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Restores the starting mode and reapplies its layout, so a detail or add view left
            // open does not remain when the control is shown again.
            _typZobrazeni = _defaultZobrazeni;
            zmenZobrazeni();
        }

        // načtení datového zdroje pro přehledový grid
        private void refreshFunkce(bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // The first argument is the show-invalid flag and the second the OVM id. The other
                // filters are passed as null, and the last flag is false here, whereas the
                // combobox fills pass true.
                dgFunkce.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkci(
                    zobrazitNeplatneZaznamy, _ovm.IdOVM, null, null, null, false);
            }
            catch (Exception exc)
            {
                // On failure the error is shown in a dialog and the grid keeps its previous
                // ItemsSource.
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        // načtení seznamu zaměstnanců na funkci/podřízené funkce
        private void refreshZamestnanciNaFunkci(int idFunkce, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // Loads the employees linked to the given function id, with invalid records
                // included according to the flag.
                dgSeznamZamestnanci.ItemsSource = Seznamy.DejSeznamZamestnancuNaFunkci(
                    idFunkce, zobrazitNeplatneZaznamy);
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        // načtení datového zdroje pro přehledový grid podřízených funkcí
        private void refreshPodrizeneFunkce(int? idOrgJednotkaNadr, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // Filters by _funkceDetail.IdFunkce in the fourth argument, so _funkceDetail must
                // be set. A null record raises NullReferenceException inside the try, and the
                // error is shown as a dialog.
                dgPodrizeneFunkce.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkci(
                    zobrazitNeplatneZaznamy, _ovm.IdOVM, null, _funkceDetail.IdFunkce, null, false);
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        // načtení datového zdroje pro combobox apod.
        private void NaplnDetailKomboBox(object Objekt, ComboBox kombo, int? idObjekt, int? idFunkce, bool jenVedouciFunkce = false)
        {
            // Objekt is used only for its runtime type, which picks the data source. Its field
            // values are ignored, so callers pass a new empty instance. idObjekt is the id to
            // preselect. idFunkce matters only for the Zamestnanec type.
            try
            {
                // Source for the superior-function combo: valid functions of the OVM without a
                // leader filter.
                if (Objekt.GetType() == typeof(Funkce) && jenVedouciFunkce == false)
                {
                    // v případě funkce nadřízená
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkci(false, _ovm.IdOVM, null, null, null, true);
                }
                if (Objekt.GetType() == typeof(Funkce) && jenVedouciFunkce)
                {
                    // Leader-only functions. idObjekt is also passed to this query as a filter,
                    // and callers of this branch pass an org-unit id there.
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkceJsouVedouci(false, _ovm.IdOVM, idObjekt, null, true);
                }
                if (Objekt.GetType() == typeof(OrganizacniJednotka))
                {
                    // v případě organizační jednotky
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(false, _ovm.IdOVM, null, null, true);
                }
                if (Objekt.GetType() == typeof(Zamestnanec))
                {
                    if (idFunkce != null)
                    {
                        // v případě zaměstnanců na funkci
                        System.Collections.Generic.List<Zamestnanec> zamestnanci = new System.Collections.Generic.List<Zamestnanec>();
                        // Each DataRow is turned into a Zamestnanec through its DataRow
                        // constructor, so the combo holds Zamestnanec objects rather than rows.
                        foreach (System.Data.DataRow dr in Syvafen.ORS.Data.Seznamy.DejSeznamZamestnancuproFunkci(idFunkce.Value, null).Rows)
                        {
                            Zamestnanec z = new Zamestnanec(dr);
                            zamestnanci.Add(z);
                        }

                        kombo.ItemsSource = zamestnanci;
                    }
                    else
                    {
                        // Without a function id the combo offers the list of active employees.
                        kombo.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
                    }
                }
            }
            catch (Exception exc)
            {
                // Resets the wait cursor that callers set before this call, so the cursor does not
                // stay busy while the error dialog is open.
                Cursor = Cursors.Arrow;
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            // předvyplnění hodnotou které už je objekt přiřazen                                         
            for (int i = 0; i < kombo.Items.Count; i++)
            {
                // A null or 0 id selects the first entry and stops. Example: naplnFormularNovy
                // passes 0 for the org-unit combo, so index 0 is selected. If the combo is empty
                // the loop never runs and nothing is selected. If no item matches, the selection
                // is left unchanged.
                if (idObjekt == null | idObjekt == 0)
                {
                    kombo.SelectedIndex = 0;
                    break;
                }
                // The cast needs the items to be Funkce objects. Comparing int with int? is
                // lifted, so a null id never matches here.
                if (Objekt.GetType() == typeof(Funkce) && ((Funkce)kombo.Items[i]).IdFunkce == idObjekt)
                {
                    kombo.SelectedIndex = i;
                    break;
                }
                if (Objekt.GetType() == typeof(OrganizacniJednotka) && ((OrganizacniJednotka)kombo.Items[i]).IdOrgJednotka == idObjekt)
                {
                    kombo.SelectedIndex = i;
                    break;
                }
            }
        }

        // naplnění detailu funkce
        private void naplnFormularDetail(Funkce funkce)
        {
            // A null argument leaves both the form and _funkceDetail unchanged.
            if (funkce != null)
            {
                // Stored before the calls below, because refreshPodrizeneFunkce and
                // btnRefreshAuditLog_Click read _funkceDetail.
                _funkceDetail = funkce;
                txtDetailNazev.Text = _funkceDetail.Nazev;
                txtDetailKod.Text = _funkceDetail.Kod;
                txtDetailZkratka.Text = _funkceDetail.Zkratka;
                txtDetailPopis.Text = _funkceDetail.Popis;
                dpDetaildOd.SelectedDate = _funkceDetail.PlatnostOd;
                txtDetailDuvodOd.Text = _funkceDetail.DuvodOd;
                dpDetailDo.SelectedDate = _funkceDetail.PlatnostDo;
                txtDetailDuvodDo.Text = _funkceDetail.DuvodDo;
                checkDetailJeVedouci.IsChecked = _funkceDetail.JeVedouci;

                Cursor = Cursors.Wait;

                // Both combos are filled with the record's current ids preselected. zmenZobrazeni
                // disables them in Detail mode, so they only display these values.
                NaplnDetailKomboBox(new Funkce(), cbDetailFunkceNadr, _funkceDetail.IdFunkceNadr, null);
                NaplnDetailKomboBox(new OrganizacniJednotka(), cbDetailOrgJednotka, _funkceDetail.IdOrgJednotka, null);

                // Convert.ToBoolean turns a null IsChecked into false, so an indeterminate
                // checkbox hides invalid records.
                refreshZamestnanciNaFunkci(_funkceDetail.IdFunkce, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));

                // tab podřízené funkce
                if (_strukturaId != null)
                {
                    // Loaded here only when the control was opened from the structure view.
                    // OnGridRowDoubleClick loads this grid itself after calling this method.
                    refreshPodrizeneFunkce(_funkceDetail.IdOrgJednotka, false);
                }
                _detailChanged = false;
                // The handler is called directly with null arguments, which it does not use, so
                // the audit log is reloaded for the new record.
                btnRefreshAuditLog_Click(null, null);
                Cursor = Cursors.Arrow;
            }
        }

        // naplnění pro novou funkci
        private void naplnFormularNovy(Funkce funkce, bool novaPodrizenaFunkce = false)
        {
            // funkce must not be null, because its fields are read straight away.
            _funkceNova = funkce;

            _funkceNova.IdFunkceNadr = funkce.IdFunkceNadr;
            _funkceNova.IdOrgJednotka = funkce.IdOrgJednotka;

            txtAddNazev.Text = _funkceNova.Nazev;
            txtAddKod.Text = _funkceNova.Kod;
            txtAddZkratka.Text = _funkceNova.Zkratka;
            txtAddPopis.Text = _funkceNova.Popis;
            dpAddPlatnostOd.SelectedDate = _funkceNova.PlatnostOd;
            txtAddDuvodOd.Text = _funkceNova.DuvodOd;
            dpAddPlatnostDo.SelectedDate = _funkceNova.PlatnostDo;
            txtAddDuvodDo.Text = _funkceNova.DuvodDo;

            Cursor = Cursors.Wait;
            if (novaPodrizenaFunkce)
            {
                // In subordinate mode the org unit and the superior function are taken from
                // _funkceDetail, so a record must already be open in the detail tab.
                NaplnDetailKomboBox(new OrganizacniJednotka(), cbAddOrgJednotka, _funkceDetail.IdOrgJednotka, null);
                NaplnDetailKomboBox(new Funkce(), cbAddFunkceNadr, _funkceDetail.IdFunkce, null);
            }
            else
            {
                // An id of 0 makes NaplnDetailKomboBox select the first org unit.
                NaplnDetailKomboBox(new OrganizacniJednotka(), cbAddOrgJednotka, 0, null);

                // Takes the id of the org unit just preselected, or 0 if the combo is empty. That
                // id filters the leader-only list of superior functions below.
                int idOrg = cbAddOrgJednotka.Items.Count > 0 ? ((OrganizacniJednotka)cbAddOrgJednotka.SelectedItem).IdOrgJednotka : 0;

                NaplnDetailKomboBox(new Funkce(), cbAddFunkceNadr, idOrg, null, true);
            }
            // The form has only been loaded at this point, so the change flag is cleared.
            _detailChanged = false;
            Cursor = Cursors.Arrow;
        }

        // přepnutí zobrazení celého controlu
        private void zmenZobrazeni(bool jenVedouciFunkce = false)
        {
            // In Prehled mode with a _strukturaId, this control is replaced in its parent by
            // ucLogickaStruktura. If the parent is not a DockPanel nothing is swapped. In both
            // cases the Prehled branch further down still runs and reloads the list.
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                if (_strukturaId != null)
                {
                    // přepnutí úvodní stránky na strukturu
                    DockPanel dockP = this.Parent as DockPanel;
                    if (dockP != null)
                    {
                    // Clearing the children removes this control from its parent before the
                    // structure view is added in its place.
                    dockP.Children.Clear();                    
                    dockP.Children.Add(new ucLogickaStruktura(null, _ovm, 5, _strukturaId, null));
                    }
                }
            }

            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabAddZamNaFci.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;

                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;

                // Focus is queued at Input priority so that it runs after the tab switch has been
                // processed, when the add tab's content is shown.
                Dispatcher.BeginInvoke(DispatcherPriority.Input, new System.Threading.ThreadStart(() =>
                {
                    txtAddNazev.Focus();
                }));
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAddZamNaFci.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                tabListZamestnanci.Visibility = Visibility.Visible;

                // In Detail mode the org unit and superior function are read-only.
                // btnDetailSave_Click still reads their selections when saving.
                cbDetailOrgJednotka.IsEnabled = cbDetailFunkceNadr.IsEnabled = false;

                tabDetail.IsSelected = true;
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAddZamNaFci.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;

                tabList.Visibility = Visibility.Visible;
                // The list is reloaded each time the overview is shown, so records saved or
                // invalidated elsewhere appear.
                refreshFunkce(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
            else
            if (_typZobrazeni == enTypZobrazeni.NovyUvazek)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabListZamestnanci.Visibility = Visibility.Collapsed;

                tabAddZamNaFci.Visibility = Visibility.Visible;
                tabAddZamNaFci.IsSelected = true;
                // Locks the function combo to the function that btnZamFunkcePridat_Click
                // preselected.
                cbAddFunkce.IsEnabled = false;
            }
        }

        // refres komba
        private void refreshKomboUmisteniObjektPodleUmisteniTyp(ComboBox komboUmisteniTyp, ComboBox komboUmisteniObjekt, int? idUmisteni = null)
        {
            // Returns without changing the cursor when no placement type is selected.
            if ((Umisteni)komboUmisteniTyp.SelectedItem == null)
                return;

            Cursor = Cursors.Wait;

            // One-item placeholder used as the source for the Nezarazeno placement type.
            string[] umisteniObjekt = { "nezařazeno" };
            // ItemsSource must be cleared before Items.Clear, because WPF throws
            // InvalidOperationException when Items is changed while ItemsSource is set.
            komboUmisteniObjekt.ItemsSource = null;
            komboUmisteniObjekt.Items.Clear();

            // pro všechny varianty se kontroluje nastavení parametru
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Nezarazeno)
            {
                komboUmisteniObjekt.DisplayMemberPath = "";
                komboUmisteniObjekt.Items.Clear();
                komboUmisteniObjekt.ItemsSource = umisteniObjekt;
            }
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Areal)
            {
                // Each placement branch sets SelectedValuePath and DisplayMemberPath to the id and
                // name properties of its entity, then loads that entity's list for the OVM.
                komboUmisteniObjekt.SelectedValuePath = "IdAreal";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamArealu(true, _ovm.IdOVM, true);
                }
                catch (Exception exc)
                {
                    Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Budova)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdBudova";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(true, _ovm.IdOVM, null, true);
                }
                catch (Exception exc)
                {
                    Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.CastBudovy)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdCastBudovy";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamCastiBudov(true, _ovm.IdOVM, null, true);
                }
                catch (Exception exc)
                {
                    Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Mistnost)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdMistnost";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamMistnosti(true, _ovm.IdOVM, null, null, true);
                }
                catch (Exception exc)
                {
                    Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Stanoviste)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdStanoviste";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamStanovist(true, _ovm.IdOVM, null);
                }
                catch (Exception exc)
                {
                    Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }

            // A null or 0 id selects the first entry and returns early, resetting the cursor.
            if (idUmisteni == null || idUmisteni == 0)
            {
                komboUmisteniObjekt.SelectedIndex = 0;
                Cursor = Cursors.Arrow;
                return;
            }
            else
            {
                // The loop does not break on a match, so it scans every item and the last match
                // wins. Example: with Budova and idUmisteni 7, an item at index 3 with IdBudova 7
                // sets SelectedIndex to 3.
                for (int i = 0; i < komboUmisteniObjekt.Items.Count; i++)
                {
                    if (idUmisteni == 0)
                    {
                        komboUmisteniObjekt.SelectedIndex = 0;
                        break;
                    }

                    // The tests above read IdUmisteni from SelectedItem, while this switch casts
                    // SelectedValue, so the type combo's SelectedValue must carry that same id.
                    switch ((enUmisteni)komboUmisteniTyp.SelectedValue)
                    {
                        case enUmisteni.Nezarazeno:
                            // Nezarazeno has only the placeholder, so index 0 is selected.
                            komboUmisteniObjekt.SelectedIndex = 0;
                            break;
                        case enUmisteni.Areal:
                            if (((Areal)komboUmisteniObjekt.Items[i]).IdAreal == idUmisteni)
                                komboUmisteniObjekt.SelectedIndex = i;
                            break;
                        case enUmisteni.Budova:
                            if (((Budova)komboUmisteniObjekt.Items[i]).IdBudova == idUmisteni)
                                komboUmisteniObjekt.SelectedIndex = i;
                            break;
                        case enUmisteni.CastBudovy:
                            if (((CastBudovy)komboUmisteniObjekt.Items[i]).IdCastBudovy == idUmisteni)
                                komboUmisteniObjekt.SelectedIndex = i;
                            break;
                        case enUmisteni.Mistnost:
                            if (((Mistnost)komboUmisteniObjekt.Items[i]).IdMistnost == idUmisteni)
                                komboUmisteniObjekt.SelectedIndex = i;
                            break;
                        case enUmisteni.Stanoviste:
                            if (((Stanoviste)komboUmisteniObjekt.Items[i]).IdStanoviste == idUmisteni)
                                komboUmisteniObjekt.SelectedIndex = i;
                            break;
                        default:
                            break;
                    }
                }
                Cursor = Cursors.Arrow;
            }
        }
        #endregion

        #region ovládání datového gridu
        // event na dvojklik v gridu
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // SelectedItem is null when the double-click lands without a selected row, which leads
            // to the else branch.
            Funkce funkce = (Funkce)dgFunkce.SelectedItem;
            if (funkce != null)
            {
                // The mode is switched before the form is filled. naplnFormularDetail then sets
                // _funkceDetail, which refreshPodrizeneFunkce below needs.
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnFormularDetail(funkce);
                // Loads the subordinate grid whatever _strukturaId is, honouring the detail
                // checkbox.
                refreshPodrizeneFunkce(funkce.IdOrgJednotka, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                tabDetail.IsEnabled = true;
                tabDetail.IsSelected = true;
                // Marks the event handled so the double-click does not bubble to parent elements.
                e.Handled = true;
                return;
            }
            else
            {
                // A double-click with no selected row disables the detail tab until a row is
                // opened again.
                tabDetail.IsEnabled = false;
                tabDetail.IsSelected = false;
                tabList.IsSelected = true;
            }
        }
        #endregion

        #region ovládání záložky přehled
        // event na změnu zobrazení neplatných záznamů
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            // Whether invalid records are included follows the checkbox; a null IsChecked counts
            // as false.
            refreshFunkce(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            Cursor = Cursors.Arrow;
        }

        // event na obnovení dat
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            refreshFunkce(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            Cursor = Cursors.Arrow;
        }

        // event na kliknutí tlačítko pro přidání funkce
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // Re-enabled because btnDetailFunkcePridat_Click leaves these combos disabled.
            cbAddFunkceNadr.IsEnabled = true;
            cbAddOrgJednotka.IsEnabled = true;

            // A blank template takes the non-subordinate path of naplnFormularNovy, which
            // preselects the first org unit.
            Funkce funkce = new Funkce();
            naplnFormularNovy(funkce);
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
            // Cleared so that Back after adding from the list returns to the list and not to a
            // detail.
            _vratitZpetNaDetail = false;
        }
        #endregion

        #region ovládání záložky detail
        // event na změnu typu umístění u detailu
        private void cbDetailUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            Cursor = Cursors.Arrow;
        }

        // event na tlačítko zpět
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // Example: after a subordinate function is added from the detail, the flag is true and
            // Back reopens the detail. After an add started from the list, it returns to the
            // overview, which reloads the grid.
            if (_vratitZpetNaDetail == true)
            {
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                _vratitZpetNaDetail = false;
            }
            else
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        // event na tlačítko pro uložení změn
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            _detailChanged = true;
            if (_detailChanged == true)
            {
                // dodatečná kontrola před uložením
                if (String.IsNullOrEmpty(txtDetailNazev.Text))
                {
                    // A blank name stops the save. The dialog is shown and the record is left
                    // unchanged.
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Error);
                }
                else
                {
                    // An empty combo, no selection or an org unit with id 0 all count as missing,
                    // and the save stops.
                    if((cbDetailOrgJednotka.Items.Count == 0) || 
                        (cbDetailOrgJednotka.SelectedItem == null) || 
                        (((OrganizacniJednotka)cbDetailOrgJednotka.SelectedItem).IdOrgJednotka == 0))
                    {
                        MessageBox.Show("Organizační jednotka musí být vybrána",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Error);
                        return;
                    }
                    try
                    {
                        // Without an opened record nothing is saved and the view does not change.
                        if (_funkceDetail != null)
                        {
                            _funkceDetail.Nazev = txtDetailNazev.Text;
                            _funkceDetail.Kod = txtDetailKod.Text;
                            _funkceDetail.Zkratka = txtDetailZkratka.Text;
                            _funkceDetail.Popis = txtDetailPopis.Text;
                            
                            // Missing selections become 0 first; the next two lines turn 0 into
                            // null. Example: no superior chosen gives 0, which is stored as null.
                            // So the ids end up as a real id or null.
                            _funkceDetail.IdFunkceNadr = cbDetailFunkceNadr.Items.Count == 0 || cbDetailFunkceNadr.SelectedItem == null ? 0 : ((Funkce)cbDetailFunkceNadr.SelectedItem).IdFunkce;
                            _funkceDetail.IdOrgJednotka = cbDetailOrgJednotka.Items.Count == 0 || cbDetailOrgJednotka.SelectedItem == null ? 0 : ((OrganizacniJednotka)cbDetailOrgJednotka.SelectedItem).IdOrgJednotka;                            
                            _funkceDetail.IdFunkceNadr = _funkceDetail.IdFunkceNadr == 0 ? null : _funkceDetail.IdFunkceNadr;
                            _funkceDetail.IdOrgJednotka = _funkceDetail.IdOrgJednotka == 0 ? null : _funkceDetail.IdOrgJednotka;

                            _funkceDetail.PlatnostOd = dpDetaildOd.SelectedDate;
                            _funkceDetail.DuvodOd = txtDetailDuvodOd.Text;
                            _funkceDetail.PlatnostDo = dpDetailDo.SelectedDate;
                            _funkceDetail.DuvodDo = txtDetailDuvodDo.Text;
                            
                            _funkceDetail.JeVedouci = Convert.ToBoolean(checkDetailJeVedouci.IsChecked);

                            // The fields are copied into _funkceDetail before saving, so if Ulozit
                            // throws, the record in memory still holds the edited values.
                            _funkceDetail.Ulozit();

                            // návrat do seznamu funkcí
                            btnZpet_Click(this, e);
                            e.Handled = true;
                        }
                    }
                    catch (Exception exc)
                    {
                        msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                    }
                }
            }
        }
        #endregion

        #region ovládání záložky detail - funkce na funkci
        // event na změnu zobrazení neplatných záznamů funkce
        private void checkDetailFunkcePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            // Requires _funkceDetail, like every handler in this region.
            refreshPodrizeneFunkce(_funkceDetail.IdOrgJednotka, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
            Cursor = Cursors.Arrow;
        }

        // event na obnovení dat
        private void btnDetailFunkceObnovit_Click(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            refreshPodrizeneFunkce(_funkceDetail.IdOrgJednotka, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
            Cursor = Cursors.Arrow;
        }

        // event na kliknutí tlačítko pro přidání funkce funkce
        private void btnDetailFunkcePridat_Click(object sender, RoutedEventArgs e)
        {
            cbAddFunkceNadr.IsEnabled = true;
            cbAddOrgJednotka.IsEnabled = true;

            Funkce funkce = new Funkce();
            // The new function gets the detail record's org unit and has the detail record as its
            // superior.
            funkce.IdOrgJednotka = _funkceDetail.IdOrgJednotka;
            funkce.IdFunkceNadr = _funkceDetail.IdFunkce;

            naplnFormularNovy(funkce, true);
            // Disabled after the fill so the user cannot change the preset org unit or superior
            // function.
            cbAddFunkceNadr.IsEnabled = cbAddOrgJednotka.IsEnabled = false;
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
            // Set after zmenZobrazeni so that Back or a save returns to the detail of the parent
            // function.
            _vratitZpetNaDetail = true;
            e.Handled = true;
        }
        #endregion

        #region ovládání detailu - audit log
        // event na obnovení dat
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;
            try
            {
                // Loads the audit entries of class Funkce for the record in the detail tab, so
                // _funkceDetail must be set.
                dgAuditLog.ItemsSource = Seznamy.DejAuditLog(enTrida.Funkce, _funkceDetail.IdFunkce);
            }
            catch (Exception exc)
            {
                Cursor = Cursors.Arrow;
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            Cursor = Cursors.Arrow;
        }
        #endregion

        #region ovládání záložky přidat
        //refreshovani jen ORG jednotek se stejnym parentem
        private void cbAddOrgJednotka_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Returns when the selection is cleared, for example while the combo's items are
            // replaced.
            if (cbAddOrgJednotka.SelectedItem == null)
                return;

            int idOrg = cbAddOrgJednotka.Items.Count > 0 ? ((OrganizacniJednotka)cbAddOrgJednotka.SelectedItem).IdOrgJednotka : 0;
            // The selected org-unit id is passed as idObjekt, which filters the leader-only list
            // of superior functions.
            NaplnDetailKomboBox(new Funkce(), cbAddFunkceNadr, idOrg, null, true);

            // Selects index 1 when the refilled list has more than one entry, otherwise index 0.
            // Example: three entries give index 1; one entry gives index 0.
            int sel = cbAddFunkceNadr.Items.Count > 1 ? 1 : 0;
            cbAddFunkceNadr.SelectedIndex = sel;
        }

        private void cbAddUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
        }

        // event na kliknutí na tlačítko pro uložení v záložce přidávání nového objektu
        private void btnPridatSaveNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // A new Funkce is built from the form fields; _funkceNova is not reused.
                Funkce funkce = new Funkce();
                funkce.Nazev = txtAddNazev.Text;
                funkce.Popis = txtAddPopis.Text;
                funkce.Kod = txtAddKod.Text;
                funkce.Zkratka = txtAddZkratka.Text;
                funkce.Popis = txtAddPopis.Text;

                // As in the detail save, a missing selection becomes 0 and is then turned into
                // null.
                funkce.IdOrgJednotka = cbAddOrgJednotka.Items.Count == 0 || cbAddOrgJednotka.SelectedItem == null ? 0 : ((OrganizacniJednotka)cbAddOrgJednotka.SelectedItem).IdOrgJednotka;
                funkce.IdFunkceNadr = cbAddFunkceNadr.Items.Count == 0 || cbAddFunkceNadr.SelectedItem == null ? 0 : ((Funkce)cbAddFunkceNadr.SelectedItem).IdFunkce;
                funkce.IdFunkceNadr = funkce.IdFunkceNadr == 0 ? null : funkce.IdFunkceNadr;
                funkce.IdOrgJednotka = funkce.IdOrgJednotka == 0 ? null : funkce.IdOrgJednotka;

                // Validation runs after the object is built but before Ulozit, so nothing is
                // stored when it fails.
                if (String.IsNullOrEmpty(txtAddNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Error);
                    return;
                }

                // The null test covers a missing org unit, because 0 has already been mapped to
                // null.
                if (funkce.IdOrgJednotka == 0 || funkce.IdOrgJednotka == null)
                {
                    MessageBox.Show("Organizační jednotka musí být vybrána",
                        "Chybně vyplněný formulář",
                        MessageBoxButton.OK,
                        MessageBoxImage.Error);
                    return;
                }

                funkce.PlatnostOd = dpAddPlatnostOd.SelectedDate;
                funkce.DuvodOd = txtAddDuvodOd.Text;
                funkce.PlatnostDo = dpAddPlatnostDo.SelectedDate;
                funkce.DuvodDo = txtAddDuvodDo.Text;
                funkce.JeVedouci = Convert.ToBoolean(checkAddJeVedouci.IsChecked);

                // Validity dates, reasons and the leader flag are set only after validation, just
                // before saving.
                funkce.Ulozit();

                // vyprázdnění přidávacího formuláře
                dpAddPlatnostOd.SelectedDate = null;
                dpAddPlatnostDo.SelectedDate = null;
                txtAddNazev.Clear();
                txtAddPopis.Clear();
                txtAddDuvodOd.Clear();
                txtAddDuvodDo.Clear();
                // Returns the combos to their first entries for the next add.
                cbAddOrgJednotka.SelectedIndex = 0;
                cbAddFunkceNadr.SelectedIndex = 0;

                // návrat do seznamu funkcí
                if (_funkceDetail != null)
                {
                    // When the add started from a detail, the subordinate grid of that record is
                    // reloaded. Otherwise the overview grid is reloaded.
                    refreshPodrizeneFunkce(_funkceDetail.IdOrgJednotka, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                }
                else
                {
                    refreshFunkce(Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                }

                // _vratitZpetNaDetail decides whether the form returns to the detail or to the
                // list.
                btnZpet_Click(this, e);
                e.Handled = true;
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }
        #endregion

        #region ovládání záložky s zaměstnanci na funkci
        // event na obnovení dat
        private void btnObnovitZamestnanci_Click(object sender, RoutedEventArgs e)
        {
            // Requires _funkceDetail, which is set when a record is opened in the detail tab.
            refreshZamestnanciNaFunkci(_funkceDetail.IdFunkce, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
        }

        // event na změnu zobrazení neplatných záznamů
        private void checkPlatneZaznamyZamestnanci_Checked(object sender, RoutedEventArgs e)
        {
            refreshZamestnanciNaFunkci(_funkceDetail.IdFunkce, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
        }

        // event na tlačítko pro zneplatnění funkce
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Invalidates the record in the detail tab. Switching to Prehled then reloads the
            // list.
            _funkceDetail.Zneplatnit();
            // návrat do seznamu funkcí
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        // event na tlačítko pro přidání zaměstnance na úvazek
        private void btnZamFunkcePridat_Click(object sender, RoutedEventArgs e)
        {
            // tlačítko zpět se po přidání vrátí na detail funkce
            _vratitZpetNaDetail = true;
            _typZobrazeni = enTypZobrazeni.NovyUvazek;
            // Fills the function combo with the detail function preselected; zmenZobrazeni then
            // disables it.
            NaplnDetailKomboBox(new Funkce(), cbAddFunkce, _funkceDetail.IdFunkce, null);
            // With a function id the employee combo lists the employees returned for that
            // function. A null idObjekt selects the first one.
            NaplnDetailKomboBox(new Zamestnanec(), cbAddZamestnanec, null, _funkceDetail.IdFunkce);
            // Called after both combos are filled, so the new tab opens with its selections in
            // place.
            zmenZobrazeni();
        }

        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Builds the Uvazek from the add form; the next two lines turn a missing selection
                // into 0.
                Uvazek uvazek = new Uvazek();
                uvazek.Nazev = txtAddNazevZf.Text;
                uvazek.IdZamestnanec = cbAddZamestnanec.Items.Count == 0 || cbAddZamestnanec.SelectedItem == null ? 0 : ((Zamestnanec)cbAddZamestnanec.SelectedItem).IdZamestnanec;
                uvazek.IdFunkce = cbAddFunkce.Items.Count == 0 || cbAddFunkce.SelectedItem == null ? 0 : ((Funkce)cbAddFunkce.SelectedItem).IdFunkce;

                // A missing choice arrives as 0. Syvafen.Core.Defaults.DefaultInt is rejected as
                // well.
                if (uvazek.IdZamestnanec == 0 || uvazek.IdZamestnanec == Syvafen.Core.Defaults.DefaultInt)
                {
                    MessageBox.Show("Zaměstnanec musí být vybrán",
                       "Chybně vyplněný formulář",
                       MessageBoxButton.OK,
                       MessageBoxImage.Error);
                    return;
                }

                if (uvazek.IdFunkce == 0 || uvazek.IdFunkce == Syvafen.Core.Defaults.DefaultInt)
                {
                    MessageBox.Show("Funkce musí být vybrána",
                      "Chybně vyplněný formulář",
                      MessageBoxButton.OK,
                      MessageBoxImage.Error);
                    return;
                }

                // Validity dates and reasons are set only after both checks pass.
                uvazek.PlatnostOd = dpAddPlatnostOdZf.SelectedDate;
                uvazek.DuvodOd = txtAddDuvodOdZf.Text;
                uvazek.PlatnostDo = dpAddPlatnostDoZf.SelectedDate;
                uvazek.DuvodDo = txtAddDuvodDoZf.Text;

                // Persists the new Uvazek; any exception here goes to the catch and the form keeps
                // its values.
                uvazek.Ulozit();

                // vyprázdnění přidávacího formuláře
                dpAddPlatnostOdZf.SelectedDate = null;
                dpAddPlatnostDoZf.SelectedDate = null;
                txtAddNazevZf.Clear();
                txtAddDuvodOdZf.Clear();
                txtAddDuvodDoZf.Clear();
                // Returns the combos to their first entries for the next add.
                cbAddZamestnanec.SelectedIndex = 0;
                cbAddFunkce.SelectedIndex = 0;

                // návrat do detailu
                btnZpet_Click(this, e);
                // Marks the click handled after the view has switched back.
                e.Handled = true;

                // refresh datového zdroje
                refreshZamestnanciNaFunkci(_funkceDetail.IdFunkce, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        //ukonceni uvazku v tabu Zamestnanci funkce

        private void btnZamFunkceOdebrat_Click(object sender, RoutedEventArgs e)
        {
            // najde se úvazek podle aktuálních ids a z toho se najede ukončení platnosti, a zase se gridu refresh
            if (dgSeznamZamestnanci.SelectedItem != null)
            {
                // The Uvazek is identified by the selected employee's id and the detail function's
                // id. Nothing happens when no row is selected.
                Uvazek uvazek = new Uvazek(((Zamestnanec)dgSeznamZamestnanci.SelectedItem).IdZamestnanec, _funkceDetail.IdFunkce);
                uvazek.Smazat();
                // Reloads the grid with the current checkbox setting, so the ended Uvazek drops
                // out or stays visible as invalid.
                refreshZamestnanciNaFunkci(_funkceDetail.IdFunkce, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
            }
        }
        #endregion
    }
}
