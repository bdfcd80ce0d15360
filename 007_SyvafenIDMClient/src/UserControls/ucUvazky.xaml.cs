/*
 * Drives a WPF user control for Uvazek records of one OVM: an overview with a Zamestnanec tab and
 * a Uvazek tab, one employee's Uvazek list (the SubDetail view), a detail tab with an audit log,
 * and a form for a new Uvazek. Every navigation step sets _typZobrazeni and then calls
 * zmenZobrazeni, which shows only the tabs of that view and, for the overview, reloads both lists.
 * Double clicks and buttons fill the forms through the naplnFormular methods and
 * NaplnDetailKomboBox, which load data through the Seznamy classes and the Zamestnanec list
 * methods. The Uvazek on screen is kept in _uvazekDetail and read by save, invalidate, the audit
 * log and the detail grids. Back buttons pick their target from _navratNaPrehled,
 * _seznamUvazkySelected and _zamestnanecDetail, and most data calls catch their exceptions and
 * show them through msgBoxWithDetails.ShowError.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Threading;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;
using Syvafen.ORS.Data;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucUvazky
    {

        /// <summary>
        /// Chooses where back navigation goes. When true, the back handlers show Prehled. When
        /// false, btnZpet_Click may return to the employee's SubDetail list. It is set false by the
        /// employee-side add button and by a successful detail save, and set back to true once
        /// SubDetail is reached that way.
        /// </summary>
        private bool _navratNaPrehled = true;
        /// <summary>
        /// Written by naplnFormularUvazekNovy and btnDetailSave_Click, and read only by the check
        /// inside btnDetailSave_Click.
        /// </summary>
        private bool _detailChanged;
        private IZamestnanec _prihlasenyZamestnanec = null;
        /// <summary>
        /// The view currently applied. Handlers assign it first and then call zmenZobrazeni, so the
        /// tab layout always follows the last value assigned.
        /// </summary>
        private enTypZobrazeni _typZobrazeni = enTypZobrazeni.Prehled;
        /// <summary>
        /// The view passed to the constructor. UserControl_Unloaded restores it so a later Loaded
        /// starts from the starting view rather than from wherever the user navigated.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni = enTypZobrazeni.Prehled;
        /// <summary>
        /// The Uvazek shown in the detail tab or prefilled in the add form. Save, invalidate, the
        /// audit log and the detail grids read its IdUvazek, so one of the naplnFormular methods
        /// must have run before those handlers fire.
        /// </summary>
        private Uvazek _uvazekDetail;
        /// <summary>
        /// The employee whose Uvazek list is shown in SubDetail. Every switch to Prehled clears it,
        /// and btnZpet_Click treats null as "no employee view to return to".
        /// </summary>
        private Zamestnanec _zamestnanecDetail;
        /// <summary>
        /// True when the overview's Uvazek tab was the last overview tab selected, and false for
        /// the employee tab. It is kept by tcUvazky_SelectionChanged and used to reselect that tab
        /// and to choose the back target.
        /// </summary>
        private bool _seznamUvazkySelected;
        /// <summary>
        /// Its IdOVM filters the Uvazek lists and the Funkce combo lists.
        /// </summary>
        private OVM _ovm;

        /// <summary>
        /// A non-null uvazek prefills the detail form for Detail or the add form for Novy. For any
        /// other view type, or for null, it is ignored. Tabs are not switched here; that waits for
        /// UserControl_Loaded.
        /// </summary>
        public ucUvazky(IZamestnanec prihlasenyZamestnanec, enTypZobrazeni typZobrazeni, OVM ovm, Uvazek uvazek)
        {
            // Must run first because the fill methods below write into the named XAML controls.
            InitializeComponent();
            this._prihlasenyZamestnanec = prihlasenyZamestnanec;
            _typZobrazeni = typZobrazeni;
            // Kept apart from _typZobrazeni because that field changes as the user navigates.
            _defaultZobrazeni = typZobrazeni;
            _ovm = ovm;
            
            if(uvazek != null)
            {
                if (typZobrazeni == enTypZobrazeni.Detail)
                {
                    naplnFormularUvazekDetail(uvazek);
                }
                if (typZobrazeni == enTypZobrazeni.Novy)
                {
                    naplnFormularUvazekNovy(uvazek);
                }
            }
            
        }

        #region obecne

        /// <summary>
        /// Applies the view only when the control appears. For Prehled this is also when both lists
        /// are first fetched.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            this.zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Resets before reapplying, so the next time the control is shown it opens in the
            // constructor's view.
            this._typZobrazeni = _defaultZobrazeni;
            this.zmenZobrazeni();
            
        }
        #endregion obecne

        #region prace s daty

        /// <summary>
        /// Obnovit seznam zamestnancu
        /// </summary>
        private void refreshZamestnanci()
        {
            try
            {
                // IsChecked is a nullable bool, and Convert.ToBoolean turns null into false.
                // Checked loads GetListOfAllEmployees; unchecked loads only
                // GetListOfActiveEmployees.
                if (Convert.ToBoolean(checkPlatneZaznamyPrehledZamestnanci.IsChecked))
                {
                    dgZamestnanci.ItemsSource = Zamestnanec.GetListOfAllEmployees();
                }
                else
                {
                    dgZamestnanci.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
                }
            }
            catch (Exception exc)
            {
                // On failure the grid keeps its previous ItemsSource and the error is only shown.
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Obnovit seznam úvazků
        /// </summary>
        private void refreshListUvazky()
        {
            try
            {
                // Loads the overview's Uvazek grid for this OVM. The checkbox value is passed as
                // the second argument, with an indeterminate state read as false.
                dgListUvazky.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUvazku(_ovm.IdOVM, Convert.ToBoolean(checkPlatneZaznamyListUvazky.IsChecked));
                
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Obnovit seznam úvazků
        /// </summary>
        private void refreshUvazky(int idZamestnanec)
        {
            try
            {
                // Fills dgUvazky, the SubDetail grid, with the Uvazek records of one employee in
                // this OVM.
                dgUvazky.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUvazkuZamestnance(_ovm.IdOVM, idZamestnanec, Convert.ToBoolean(checkPlatneZaznamyUvazky.IsChecked));
                
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Obnovit seznam zamestnancu navázaných na úvazek
        /// </summary>
        private void refreshZamestnanciNaUvazku(int idUvazek, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // Fills the detail tab's employee grid. The flag is passed through unchanged from
                // the caller's checkbox.
                dgSeznamZamestnanci.ItemsSource = Syvafen.IDM.Data.Seznamy.DejSeznamZamestnancuNaUvazku(idUvazek, zobrazitNeplatneZaznamy);
            }
            catch (Exception e)
            {
                msgBoxWithDetails.ShowError(e, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Obnovit seznam pověřených funkcí nezvaných na úvazek
        /// </summary>
        private void refreshPodrizeneFunkce(int idUvazek, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // Fills the detail tab's Funkce grid for the given Uvazek.
                dgPodrizeneFunkce.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkciNaUvazku(idUvazek, zobrazitNeplatneZaznamy);
                
            }catch (Exception e)
            {
                msgBoxWithDetails.ShowError(e, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Naplní předaný combobox daty podle typu objektu předaného v parametru
        /// </summary>
        /// <param name="Objekt">Předaný objkekt Funkce nebo Zaměstanec</param>
        /// <param name="kombo">Combobox který se má naplnit</param>
        /// <param name="idObjekt">ID objektu</param>
        private void NaplnDetailKomboBox(object Objekt, ComboBox kombo, int? idObjekt, int? idFunkce, int? idZamestnance)
        {
            // Objekt only selects the type; its contents are never read. Funkce loads this OVM's
            // Funkce list filtered by idZamestnance and idFunkce. Zamestnanec with an idFunkce
            // loads the employees for that Funkce; without one it loads all active employees.
            try
            {
                if (Objekt.GetType() == typeof(Funkce))
                {
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkciZamestnance(false, _ovm.IdOVM, null, null, idZamestnance, idFunkce);
                }
                if (Objekt.GetType() == typeof(Zamestnanec))
                {
                    if (idFunkce != null)
                    {
                        List<Zamestnanec> listZamestnancuProFunkci = new List<Zamestnanec>();
                        // The call returns a table, and each row is wrapped in a Zamestnanec. The
                        // cast is needed because Rows enumerates as object.
                        foreach (var item in Syvafen.ORS.Data.Seznamy.DejSeznamZamestnancuproFunkci((int)idFunkce, idZamestnance).Rows)
                        {
                            Zamestnanec zamestnanec = new Zamestnanec((System.Data.DataRow)item);
                            listZamestnancuProFunkci.Add(zamestnanec);
                        }
                        kombo.ItemsSource = listZamestnancuProFunkci;
                    }
                    else
                    {
                        kombo.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
                    }
                }
            }
            catch (Exception exe)
            {
                // Resets the wait cursor set by callers so it does not stay on while the dialog is
                // open. The selection loop below still runs over whatever items the combo already
                // holds.
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                msgBoxWithDetails.ShowError(exe, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");

            }
            // Selection rule: an id of 0 or null picks the first item; otherwise the first item
            // whose id matches is picked. Example: items with IdFunkce 5, 8 and 12 and idObjekt 8
            // give SelectedIndex 1. With no match the selection is left as it was, and with an
            // empty combo the loop never runs, so nothing is selected even for id 0.
            for (int i = 0; i < kombo.Items.Count; i++)
            {
                // Tested inside the loop, so the first item is selected only when at least one
                // item exists.
                if (idObjekt == 0 || idObjekt == null)
                {
                    kombo.SelectedIndex = 0;
                    return;
                }

                // The casts rely on ItemsSource having been set above to a list of the same type
                // as Objekt.
                if (Objekt.GetType() == typeof(Funkce))
                {
                    if (((Funkce)kombo.Items[i]).IdFunkce == idObjekt)
                    {
                        kombo.SelectedIndex = i;
                        return;
                    }
                }

                if (Objekt.GetType() == typeof(Zamestnanec))
                {
                    if (((Zamestnanec)kombo.Items[i]).IdZamestnanec == idObjekt)
                    {
                        kombo.SelectedIndex = i;
                        return;
                    }
                }
            }
        }

        /// <summary>
        /// Copies id, names and birth date into the SubDetail header fields. Null leaves them
        /// unchanged.
        /// </summary>
        private void naplnFormularZamestnanecDetail(Zamestnanec zamestnanec)
        {
            if (zamestnanec != null)
            {
                
                this.txtDetailZamestnanceInterniCislo.Text = zamestnanec.IdZamestnanec.ToString();
                this.txtDetailZamestnanceJmeno.Text = zamestnanec.Jmeno;
                this.txtDetailZamestnancePrijmeni.Text = zamestnanec.Prijmeni;
                this.dpDetailZamestnanceDatNarozeni.SelectedDate = zamestnanec.DatumNarozeni;
            }
        }
        /// <summary>
        /// Stores the Uvazek as _uvazekDetail and fills the detail tab. The Funkce combo is
        /// filtered by this Uvazek's Funkce and employee, and the employee combo by its Funkce.
        /// Both combos preselect the Uvazek's own ids.
        /// </summary>
        private void naplnFormularUvazekDetail(Uvazek uvazek)
        {

            if (uvazek != null)
            {
                this._uvazekDetail = uvazek;


                this.txtDetailNazev.Text = this._uvazekDetail.Nazev;
                this.dpDetaildOd.SelectedDate = this._uvazekDetail.PlatnostOd;
                this.txtDetailDuvodOd.Text = _uvazekDetail.DuvodOd;
                this.dpDetailDo.SelectedDate = this._uvazekDetail.PlatnostDo;
                this.txtDetailDuvodDo.Text = this._uvazekDetail.DuvodDo;

                // Wait cursor over the database loads. NaplnDetailKomboBox resets it on error, and
                // it is reset again at the end.
                this.Cursor = System.Windows.Input.Cursors.Wait;
                NaplnDetailKomboBox(new Funkce(), this.cbDetailFunkce, this._uvazekDetail.IdFunkce, this._uvazekDetail.IdFunkce, this._uvazekDetail.IdZamestnanec);
                NaplnDetailKomboBox(new Zamestnanec(), this.cbDetailZamestnanec, this._uvazekDetail.IdZamestnanec, this._uvazekDetail.IdFunkce, this._uvazekDetail.IdZamestnanec); 
                // The employee combo is locked on every fill. OnGridRowListUvazkyDoubleClick
                // unlocks it afterwards.
                cbDetailZamestnanec.IsEnabled = false;
                // Calls the audit log handler directly with null arguments. It reads
                // _uvazekDetail, so it must come after that field is assigned above.
                btnRefreshAuditLog_Click(null, null);
                this.Cursor = System.Windows.Input.Cursors.Arrow;
            }
        }

        /// <summary>
        /// Prefills the add form from a given Uvazek. Both combos get unfiltered lists, and each
        /// preselects the Uvazek's id, or the first item when that id is 0 or null.
        /// </summary>
        private void naplnFormularUvazekNovy(Uvazek uvazek)
        {

            if (uvazek != null)
            {
                this._uvazekDetail = uvazek;

                this.txtAddNazev.Text = this._uvazekDetail.Nazev;
                this.dpAddPlatnostOd.SelectedDate = this._uvazekDetail.PlatnostOd;
                this.txtAddDuvodOd.Text = this._uvazekDetail.DuvodOd;
                this.dpAddPlatnostDo.SelectedDate = this._uvazekDetail.PlatnostDo;
                this.txtAddDuvodDo.Text = this._uvazekDetail.DuvodDo;
                
                this.Cursor = System.Windows.Input.Cursors.Wait;
                NaplnDetailKomboBox(new Funkce(), this.cbAddFunkce, this._uvazekDetail.IdFunkce, null, null);
                NaplnDetailKomboBox(new Zamestnanec(), this.cbAddZamestnanec, this._uvazekDetail.IdZamestnanec, null, null);
                // Clears the flag that btnDetailSave_Click checks.
                _detailChanged = false;
                this.Cursor = System.Windows.Input.Cursors.Arrow;
            }
        }

        #endregion prace s daty

        #region ovladani formulare

        /// <summary>
        /// Řízení aktivních a neaktivních tabů
        /// </summary>
        private void zmenZobrazeni()
        {
            //Nový uvazek
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                // Each branch sets the Visibility of all six tabs and selects one of them. For a
                // value matching none of the four branches, nothing changes.
                tabDetail.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabListUvazky.Visibility = Visibility.Hidden;
                tabAuditLog.Visibility = Visibility.Hidden;
                tabZamestnanecUvazky.Visibility = Visibility.Hidden;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                // The focus call is queued on the dispatcher at Input priority, so it runs after
                // the pending tab switch is processed rather than immediately.
                this.Dispatcher.BeginInvoke(DispatcherPriority.Input, new System.Threading.ThreadStart(delegate { txtAddNazev.Focus(); }));
            }
            //Detail Uvazku
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabListUvazky.Visibility = Visibility.Hidden;
                tabZamestnanecUvazky.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                // Locks the Funkce combo every time Detail is applied.
                // OnGridRowZamUvazkyDoubleClick unlocks it only after calling this.
                cbDetailFunkce.IsEnabled = false;
                this.tabDetail.IsSelected = true;
            }
            //Podřízený detail uvazku
            else if (_typZobrazeni == enTypZobrazeni.SubDetail)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabListUvazky.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Hidden;
                tabZamestnanecUvazky.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Hidden;
                tabZamestnanecUvazky.IsSelected = true;
            }

            //Výchozí zobrazení, přehled zaměstnanců a úvazků
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                // Cleared so btnZpet_Click cannot return to SubDetail with an employee from an
                // earlier visit.
                _zamestnanecDetail = null;
                tabAdd.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Hidden;
                tabAuditLog.Visibility = Visibility.Hidden;
                tabZamestnanecUvazky.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Visible;
                tabListUvazky.Visibility = Visibility.Visible;
                // Both lists reload on every return to the overview, so saves, deletes and
                // invalidations show up without a manual refresh.
                refreshZamestnanci();
                refreshListUvazky();
                // Reopens the overview tab the user last had. Setting IsSelected raises
                // tcUvazky_SelectionChanged, which rewrites the flag to the same value.
                if (this._seznamUvazkySelected)
                {
                    this.tabListUvazky.IsSelected = true;
                }
                else
                {
                    this.tabList.IsSelected = true;
                }
            }
        }
        #endregion ovladani formulare

        #region datagrid zamestnanci
        /// <summary>
        /// Event. Dvoj klik na datagridu
        /// </summary>
        private void OnGridRowZamestnanciDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // SelectedItem is null when no row is selected, and then nothing happens.
            Zamestnanec zamestnanec = ((Zamestnanec)this.dgZamestnanci.SelectedItem);
            _zamestnanecDetail = ((Zamestnanec)this.dgZamestnanci.SelectedItem);
            if (zamestnanec != null)
            {
                // The header and grid are filled before the view switch, so SubDetail appears with
                // its data already loaded.
                _typZobrazeni = enTypZobrazeni.SubDetail;
                naplnFormularZamestnanecDetail(zamestnanec);
                refreshUvazky(zamestnanec.IdZamestnanec);
                zmenZobrazeni();
            }
        }

        /// <summary>
        /// Dvoj klik na datagridu detailu uvazku zamestnance
        /// </summary>
        private void OnGridRowUvazkyDoubleClick(object sender, MouseButtonEventArgs e)
        {
            
            // Both combos end up locked: zmenZobrazeni locks Funkce and the fill locks the
            // employee.
            Uvazek uvazekRow = ((Uvazek)this.dgUvazky.SelectedItem);
            if (uvazekRow != null)
            {
                _typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
                
                naplnFormularUvazekDetail(uvazekRow);
                refreshPodrizeneFunkce(uvazekRow.IdUvazek, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                // Reads _uvazekDetail, which naplnFormularUvazekDetail has just set to uvazekRow.
                refreshZamestnanciNaUvazku(_uvazekDetail.IdUvazek, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
                tabDetail.IsSelected = true;
                // Marks the double click as handled so it is not routed on to parent elements.
                e.Handled = true;
            }
        }

        /// <summary>
        /// Dvoj klik na datagridu v uvazcich zamestnance
        /// </summary>
        private void OnGridRowZamUvazkyDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Same path as the handler above, except that the Funkce combo is unlocked afterwards.
            Uvazek uvazekRow = ((Uvazek)this.dgUvazky.SelectedItem);
            if (uvazekRow != null)
            {
                _typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
                
                naplnFormularUvazekDetail(uvazekRow);
                refreshPodrizeneFunkce(uvazekRow.IdUvazek, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                refreshZamestnanciNaUvazku(_uvazekDetail.IdUvazek, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
                tabDetail.IsSelected = true;
                // Must come after zmenZobrazeni, because the Detail branch locks this combo.
                this.cbDetailFunkce.IsEnabled = true;
                e.Handled = true;
            }
        }

        /// <summary>
        /// Změna hodnoty checkboxu Platné záznamy v přehledu zaměstnanců
        /// </summary>
        private void checkPlatneZaznamyPrehledZamestnanci_Checked(object sender, RoutedEventArgs e)
        {
            // refreshZamestnanci catches its own exceptions, so the cursor is always reset.
            this.Cursor = System.Windows.Input.Cursors.Wait;
            refreshZamestnanci();
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }
        #endregion

        /// <summary>
        /// Update dat datagridu zabmestnance pokud je tlačítko zmáčnuté
        /// </summary>
        private void btnObnovitPrehledZamestnanci_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            refreshZamestnanci();
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }

        /// <summary>
        /// Přidat nový úvazek z přehledu úvazku
        /// </summary>
        private void btnPridatUvazek_Click(object sender, RoutedEventArgs e)
        {
            // Adding from the overview: back navigation returns to Prehled, both combos stay
            // editable, and id 0 preselects the first item of each full list.
            _navratNaPrehled = true;
            this.cbAddFunkce.IsEnabled = true;
            this.cbAddZamestnanec.IsEnabled = true;
            _typZobrazeni = enTypZobrazeni.Novy;
            this.Cursor = System.Windows.Input.Cursors.Wait;
            try
            {
                NaplnDetailKomboBox(new Funkce(), this.cbAddFunkce, 0, null, null);
                NaplnDetailKomboBox(new Zamestnanec(), this.cbAddZamestnanec, 0, null, null);
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            this.Cursor = System.Windows.Input.Cursors.Arrow;

            zmenZobrazeni();
        }

        /// <summary>
        /// Přidat nový úvazek v detailu zaměstnance
        /// </summary>
        private void btnPridatUvazekDetailZamestnanec_Click(object sender, RoutedEventArgs e)
        {
            // Adding from an employee's view: the employee combo is locked to that employee, the
            // Funkce list is filtered by that employee, and btnZpet_Click returns to SubDetail
            // afterwards.
            _navratNaPrehled = false;
            this.cbAddFunkce.IsEnabled = true;
            this.cbAddZamestnanec.IsEnabled = false;
            _typZobrazeni = enTypZobrazeni.Novy;
            this.Cursor = System.Windows.Input.Cursors.Wait;
            try
            {
                // With no row selected in dgZamestnanci, the dereference throws, the catch shows
                // the error, and the view still switches to the add form.
                _zamestnanecDetail = ((Zamestnanec)this.dgZamestnanci.SelectedItem);
                NaplnDetailKomboBox(new Funkce(), this.cbAddFunkce, 0, null, _zamestnanecDetail.IdZamestnanec);
                NaplnDetailKomboBox(new Zamestnanec(), this.cbAddZamestnanec, _zamestnanecDetail.IdZamestnanec, null, null);
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            this.Cursor = System.Windows.Input.Cursors.Arrow;

            zmenZobrazeni();
        }
        /// <summary>
        /// Event. Tlačítko pro přidání funkce k úvazku
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // Shows an information box only; no data changes.
            System.Windows.MessageBox.Show("Úvazek může mít k sobě pouze 1 funkci", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Information);
        }

        /// <summary>
        /// Event. Tlačítko pro přidání zaměstnance
        /// </summary>
        private void btnPridatZamestnanec_Click(object sender, RoutedEventArgs e)
        {
            System.Windows.MessageBox.Show("Úvazek může mít k sobě pouze 1 zaměstnance", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Information);
        }


        #region datagrid seznamu uvazky
        /// <summary>
        /// Update na zobrazení neplatných a aktivních úvazků 
        /// Checkbox platné záznamy
        /// </summary>
        private void checkPlatneZaznamyListUvazky_Checked(object sender, RoutedEventArgs e)
        {
            // Unlike the refresh button, this handler sets no wait cursor.
            refreshListUvazky();
        }

        /// <summary>
        /// Update dat datagridu úvazků pokud je tlačítko zmáčnuté
        /// </summary>
        private void btnObnovitListUvazky_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            refreshListUvazky();
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }

        /// <summary>
        /// Event. Dvoj klik na datagridu
        /// </summary>
        private void OnGridRowListUvazkyDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Opening from the overview list leaves the employee combo editable, unlike the other
            // two double-click paths, while zmenZobrazeni locks the Funkce combo.
            Uvazek uvazek = (Uvazek)this.dgListUvazky.SelectedItem;
            if (uvazek != null)
            {
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnFormularUvazekDetail(uvazek);
                refreshPodrizeneFunkce(uvazek.IdUvazek, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
                refreshZamestnanciNaUvazku(uvazek.IdUvazek, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));

                tabDetail.IsSelected = true;
                // Comes after naplnFormularUvazekDetail, which locks this combo.
                this.cbDetailZamestnanec.IsEnabled = true;
                e.Handled = true;
            }
        }
        #endregion



        #region detail zaměstnance

        private void btnZamestnanecUvazkyZpet_Click(object sender, RoutedEventArgs e)
        {
            // With _navratNaPrehled false, the handler returns to SubDetail once and resets the
            // flag, so the next back goes to the overview.
            if (_navratNaPrehled)
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
            }
            else
            {
                _navratNaPrehled = true;
                _typZobrazeni = enTypZobrazeni.SubDetail;
            }
            zmenZobrazeni();
        }
        #endregion

        #region detail uvazku

        /// <summary>
        /// Update dat datagridu zabmestnance pokud je asociován na úvazek
        /// </summary>
        private void checkPlatneZaznamyUvazky_Checked(object sender, RoutedEventArgs e)
        {
            // Uses the employee selected in dgZamestnanci, the one whose double click opened
            // SubDetail.
            refreshUvazky(((Zamestnanec)this.dgZamestnanci.SelectedItem).IdZamestnanec);
        }

        /// <summary>
        /// Event. Změna combo napravo
        /// </summary>
        private void cbDetailUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }

        private void btnDetailUvazkuZpet_Click(object sender, RoutedEventArgs e)
        {
            // From the detail, goes back to the overview when its Uvazek tab was last selected,
            // otherwise to the employee's list. That list is not reloaded here.
            if (_seznamUvazkySelected)
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
            }
            else
            {
                _typZobrazeni = enTypZobrazeni.SubDetail;
            }
            this.zmenZobrazeni();
        }
        #endregion detail uvazku

        #region spolecné
        /// <summary>
        /// Also called after a save or an add. Trace with _navratNaPrehled false: if the Uvazek
        /// overview tab was last selected or no employee is held, it goes to Prehled; otherwise it
        /// reloads that employee's list, shows SubDetail and sets the flag back to true.
        /// </summary>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            if (_navratNaPrehled)
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
            }
            else
            {
                


                if (_seznamUvazkySelected || _zamestnanecDetail == null)
                {
                    _typZobrazeni = enTypZobrazeni.Prehled;
                }
                else
                {
                    refreshUvazky(_zamestnanecDetail.IdZamestnanec);
                    _typZobrazeni = enTypZobrazeni.SubDetail;
                    // Restored so the following back press goes to the overview.
                    _navratNaPrehled = true;
                }
            }
            zmenZobrazeni();        
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            _detailChanged = true;
            if (_detailChanged)
            {
                try
                {
                    // Does nothing when no Uvazek has been loaded into the detail.
                    if (_uvazekDetail != null)
                    {
                        // Form values are copied into the object before validation, so a rejected
                        // save leaves the edited values on _uvazekDetail even though nothing is
                        // stored.
                        this._uvazekDetail.Nazev = this.txtDetailNazev.Text;
                        // A missing selection becomes 0, which the checks below reject together
                        // with Syvafen.Core.Defaults.DefaultInt.
                        _uvazekDetail.IdFunkce = cbDetailFunkce.Items.Count > 0 && cbDetailFunkce.SelectedItem != null ? ((Funkce)cbDetailFunkce.SelectedItem).IdFunkce : 0;
                        _uvazekDetail.IdZamestnanec = cbDetailZamestnanec.Items.Count > 0 && cbDetailZamestnanec.SelectedItem != null ? ((Zamestnanec)cbDetailZamestnanec.SelectedItem).IdZamestnanec : 0;
                        _uvazekDetail.PlatnostOd = dpDetaildOd.SelectedDate;
                        _uvazekDetail.DuvodOd = txtDetailDuvodOd.Text;
                        _uvazekDetail.PlatnostDo = dpDetailDo.SelectedDate;
                        _uvazekDetail.DuvodDo = txtDetailDuvodDo.Text;

                        // The employee is checked before the Funkce, so when both are missing only
                        // the employee message is shown.
                        if (_uvazekDetail.IdZamestnanec == 0 || _uvazekDetail.IdZamestnanec == Syvafen.Core.Defaults.DefaultInt)
                        {
                            System.Windows.MessageBox.Show("Zaměstnanec musí být vybrán", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                            return;
                        }

                        if (_uvazekDetail.IdFunkce == 0 || _uvazekDetail.IdFunkce == Syvafen.Core.Defaults.DefaultInt)
                        {
                            System.Windows.MessageBox.Show("Funkce musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                            return;
                        }
                        // Ulozit persists the record. If it throws, the catch shows the error and
                        // the view stays on the detail.
                        _uvazekDetail.Ulozit();

                        // Forces btnZpet_Click into its second branch, so it returns to the
                        // employee's list when that is where the user came from.
                        _navratNaPrehled = false;
                        // Reloads the employee's list only while its tab is on screen.
                        if (tabZamestnanecUvazky.IsVisible)
                        {
                            refreshUvazky(_zamestnanecDetail.IdZamestnanec);
                        }
                        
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

        private void checkDetailFunkcePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            // Reads _uvazekDetail, so it relies on a detail having been filled first.
            refreshPodrizeneFunkce(_uvazekDetail.IdUvazek, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }

        private void btnDetailFunkceObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            refreshPodrizeneFunkce(_uvazekDetail.IdUvazek, Convert.ToBoolean(checkDetailFunkcePlatneZaznamy.IsChecked));
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }
        /// <summary>
        /// Tlačitko pro přidání pověřené funkce
        /// </summary>
        private void btnDetailFunkcePridat_Click(object sender, RoutedEventArgs e)
        {
            System.Windows.MessageBox.Show("Úvazek může mít k sobě pouze 1 funkci", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Information);
        }
        #endregion spolecne

        #region auditLog
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = System.Windows.Input.Cursors.Wait;
            try
            {
                // Loads audit entries of class eUvazekZamestnance for the current Uvazek id into
                // the audit grid.
                this.dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.eUvazekZamestnance, _uvazekDetail.IdUvazek);
            }
            catch (Exception exc)
            {
                // The cursor is reset before the dialog opens and again after the catch.
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }
        #endregion auditlog

        #region formular pridani

        private void cbAddUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
            
        }

        /// <summary>
        /// Vytvoření nového Úvazku a zavolat proceduru pro uložení
        /// </summary>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Builds a fresh Uvazek from the add form. The ids are validated before the dates
                // and reasons are copied.
                Uvazek uvazek = new Uvazek();

                uvazek.Nazev = this.txtAddNazev.Text;
                // A missing selection becomes 0, which the checks below reject along with
                // Syvafen.Core.Defaults.DefaultInt.
                uvazek.IdZamestnanec = cbAddZamestnanec.Items.Count > 0 && cbAddZamestnanec.SelectedItem != null ? ((Zamestnanec)cbAddZamestnanec.SelectedItem).IdZamestnanec : 0;
                uvazek.IdFunkce = cbAddFunkce.Items.Count > 0 && cbAddFunkce.SelectedItem != null ? ((Funkce)cbAddFunkce.SelectedItem).IdFunkce : 0;                     
                if (uvazek.IdZamestnanec == 0 || uvazek.IdZamestnanec == Syvafen.Core.Defaults.DefaultInt)
                {
                    System.Windows.MessageBox.Show("Zaměstnanec musí být vybrán", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }

                if (uvazek.IdFunkce == 0 || uvazek.IdFunkce == Syvafen.Core.Defaults.DefaultInt)
                {
                    System.Windows.MessageBox.Show("Funkce musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                uvazek.PlatnostOd = dpAddPlatnostOd.SelectedDate;
                uvazek.DuvodOd = txtAddDuvodOd.Text;
                uvazek.PlatnostDo = dpAddPlatnostDo.SelectedDate;
                uvazek.DuvodDo = txtAddDuvodDo.Text;

                // After a successful save, the form is cleared and both combos go back to their
                // first item, so the next add starts empty.
                uvazek.Ulozit();

                this.dpAddPlatnostOd.SelectedDate = null;
                
                this.dpAddPlatnostDo.SelectedDate = null;
                
                this.txtAddNazev.Clear();
                
                this.txtAddDuvodOd.Clear();
                
                this.txtAddDuvodDo.Clear();

                this.cbAddZamestnanec.SelectedIndex = 0;

                this.cbAddFunkce.SelectedIndex = 0;

                // With _navratNaPrehled true, from the overview add, this shows Prehled, which
                // reloads the lists. With false, from the employee add, it returns to the reloaded
                // SubDetail list when an employee is held.
                btnZpet_Click(this, e);
                e.Handled = true;
            }
            catch (Exception exc)
            {
                msgBoxWithDetails.ShowError(exc, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        
        #endregion

        private void btnObnovitZamestnanci_Click(object sender, RoutedEventArgs e)
        {
            // Reloads the detail's employee grid for the current Uvazek, using its own checkbox.
            refreshZamestnanciNaUvazku(_uvazekDetail.IdUvazek, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
        }

        private void checkPlatneZaznamyZamestnanci_Checked(object sender, RoutedEventArgs e)
        {
            refreshZamestnanciNaUvazku(_uvazekDetail.IdUvazek, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
        }

        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Zneplatnit acts on the Uvazek in the detail. Showing Prehled afterwards reloads both
            // overview lists.
            _uvazekDetail.Zneplatnit();
            _typZobrazeni = enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }

        /// <summary>
        /// Zjišťuje zda je selection na seznamu úvazků
        /// </summary>
        private void tcUvazky_SelectionChanged(object sender, System.Windows.Controls.SelectionChangedEventArgs e)
        {
            // The named tab fields can still be null if this fires while the XAML is loading. When
            // neither overview tab is selected, as in the detail views, the flag keeps its last
            // value.
            if (this.tabListUvazky != null && this.tabListUvazky.IsSelected)
            {
                _seznamUvazkySelected = true;
            }
            if(this.tabList != null && this.tabList.IsSelected)
            {
                _seznamUvazkySelected = false;
            }
        }
        /// <summary>
        /// Update dat datagridu zabmestnance pokud je asociován na úvazek
        /// </summary>
        private void btnObnovitPrehledUvazkuZamestnance_Click(object sender, RoutedEventArgs e)
        {
            // Reloads dgUvazky for the employee selected in dgZamestnanci.
            refreshUvazky(((Zamestnanec)this.dgZamestnanci.SelectedItem).IdZamestnanec);
        }

        private void btnOdebratUvazek_Click(object sender, RoutedEventArgs e)
        {
            Uvazek uvazek;

            // The employee's grid is used while its view is shown and has a selection, so it is
            // checked before the overview list; only the grid that was used is refreshed.
            if (_typZobrazeni == enTypZobrazeni.SubDetail && dgUvazky.SelectedItem != null)
            {
                // Smazat removes the row, and the employee's list is reloaded for the same
                // dgZamestnanci selection.
                uvazek = (Uvazek)this.dgUvazky.SelectedItem;

                uvazek.Smazat();

                refreshUvazky(((Zamestnanec)this.dgZamestnanci.SelectedItem).IdZamestnanec);
            } else if (dgListUvazky.SelectedItem != null)
            {
                uvazek = (Uvazek)this.dgListUvazky.SelectedItem;

                uvazek.Smazat();

                // Only the overview's Uvazek list is reloaded here.
                refreshListUvazky();
            }
        }
    }
}
