using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.ORS.Data;
using System;
using System.Collections;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucPovereniPusobnosti.xaml
    /// </summary>
    public partial class ucPovereniPusobnosti : System.Windows.Controls.UserControl
    {
        bool _detailChanged;
        IZamestnanec _prihlasenyZamestnanec;
        enTypZobrazeni _typZobrazeni;
        enTypZobrazeni _defaultZobrazeni;
        Syvafen.ORS.Business.PovereniPusobnosti _povereniPusobnostiDetail;
        bool _komboboxyNaplneno;
        OVM _ovm;
        /// <summary>
        /// typZobrazeni chooses which tab is shown. It is also kept as the default restored on
        /// unload. povereniPusobnosti may be null, in which case the forms stay empty until the
        /// user acts.
        /// </summary>
        public ucPovereniPusobnosti(IZamestnanec prihlasenyZamestnanec, enTypZobrazeni typZobrazeni, OVM ovm, Syvafen.ORS.Business.PovereniPusobnosti povereniPusobnosti)
        {
            this.InitializeComponent();
            this._prihlasenyZamestnanec = prihlasenyZamestnanec;
            this._typZobrazeni = typZobrazeni;
            this._defaultZobrazeni = typZobrazeni;
            this._ovm = ovm;
            _komboboxyNaplneno = false;
            // Forms are prefilled only when an object is passed. Without one, the combos are
            // filled later by zmenZobrazeni on Loaded.
            if (povereniPusobnosti != null)
            {
                if (typZobrazeni == enTypZobrazeni.Detail)
                    this.naplnFormularDetail(povereniPusobnosti);
                if (typZobrazeni == enTypZobrazeni.Novy)
                {
                    this.naplnFormularNovy(povereniPusobnosti);
                    // Marks the add form as already filled, so zmenZobrazeni on Loaded does not
                    // refill it and discard the passed-in competence area selection.
                    _komboboxyNaplneno = true;
                }
            }
        }

        #region Zakladni metody
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Unloading returns the control to the mode it was created in. Re-adding it to the
            // tree then shows that mode again instead of whichever tab was last open.
            _typZobrazeni = _defaultZobrazeni;
            zmenZobrazeni();
        }

        #endregion

        /// <summary>
        /// Metoda, která se stará o obnovení dat v tabulce dgPovereniPusobnosti.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy">Příznak zda se mají zobrazit i neplatné záznamy.</param>
        private void refreshPovereniPusobnosti(bool zobrazitNeplatneZaznamy)
        {
            try
            {
                //Načtení dat a naplnění datového zdroje pro grid dgPovereniPusobnosti
                dgPovereniPusobnosti.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamPovereniPusobnosti(_ovm.IdOVM, Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
             }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Metoda, která se stará o obnovení dat v tabulce dgNavazaneOkruhyPusobnosti.
        /// </summary>
        /// <param name="idPovereniPusobnosti">Id pověření působnosti.</param>
        /// <param name="zobrazitNeplatneZaznamy">Příznak zda se mají zobrazit i neplatné záznamy.</param>
        private void refreshNavazaneOkruhyPusobnosti(int idPovereniPusobnosti, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                //Načtení dat a naplnění datového zdroje pro grid dgNavazaneOkruhyPusobnosti
                dgNavazaneOkruhyPusobnosti.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOkruhuPusobNaPovereniPusobnosti(idPovereniPusobnosti, Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Metoda, která se stará o obnovení dat v tabulce dgNavazaneUvazky.
        /// </summary>
        /// <param name="idPovereniPusobnosti">Id pověření pusobnosti.</param>
        /// <param name="zobrazitNeplatneZaznamy">Příznak zda se mají zobrazit i neplatné záznamy.</param>
        private void refreshNavazaneUvazky(int idPovereniPusobnosti, bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // Načtení dat a naplnění datového zdroje pro grid dgNavazaneUvazky
                dgNavazaneUvazky.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUvazkuNaPovereniPusobnosti(idPovereniPusobnosti, false);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Metoda naplní combobox.
        /// </summary>
        /// <param name="idObjektRizeny">Id objektu, který bude prvkem z "kombíku".</param>
        /// <param name="idObjektRidici">Id objektu, který bude pro filtraci prvků v "kombíku".</param>
        /// <param name="objektRizeny">Typ objetu, který bude prvkem z "kombíku".</param>
        /// <param name="objektRidici">Typ objektu, který bude pro filtraci prvků v "kombíku".</param>
        /// <param name="kombo">Název kombo-boxu.</param>
        private void NaplnDetailKomboBox(object objektRizeny, int? idObjektRizeny, object objektRidici, int? idObjektRidici, ComboBox kombo)
        {
            // ItemsSource is cleared before Items.Clear(), because WPF throws if Items is changed
            // while ItemsSource is set.
            kombo.ItemsSource = null;
            kombo.Items.Clear();

            try
            {
                // Dispatch is by the runtime type of the placeholder objects, not their contents,
                // so callers pass freshly constructed empty instances.
                if (objektRizeny.GetType() == typeof(Syvafen.ORS.Business.OkruhPusobnosti))
                {
                    // When the filtering object is a job position, its id narrows the competence
                    // areas to that position. A null id gives the unfiltered list.
                    if (objektRidici.GetType() == typeof(Syvafen.ORS.Business.Uvazek))
                        kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOkruhuPusobnosti(_ovm.IdOVM, Convert.ToBoolean(checkPlatneZaznamy.IsChecked), idObjektRidici, null);
                    else
                        kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOkruhuPusobnosti(_ovm.IdOVM, Convert.ToBoolean(checkPlatneZaznamy.IsChecked), null, null);
                }

                if (objektRizeny.GetType() == typeof(Syvafen.ORS.Business.Uvazek))
                {
                    //pokud chci editovat existujici povereni a typ noveho OkruhuPusobnosti neni null nastav filtr na true aby se nevypisovaly odebrane OkruhyPusobnosti
                    bool filtr = Convert.ToBoolean(checkPlatneZaznamy.IsChecked);
                    // A real id means an existing record is being edited, so the list is forced to
                    // the filtered variant whatever the checkbox says. Example: editing a record
                    // with job position 15 always loads with filter true.
                    if (idObjektRizeny.HasValue && idObjektRizeny != 0)
                    {
                        filtr = true;
                    }
                    kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUvazku(_ovm.IdOVM,filtr);
                }
            }
            catch (Exception ex)
            {
                // The cursor is restored here because callers set Wait before calling. The
                // selection loop below still runs on whatever list, if any, was assigned before
                // the failure.
                this.Cursor = Cursors.Arrow;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }

            // Selection runs only after the list has been loaded. A missing or zero id always
            // picks the first item, so a new record starts with the first entry preselected. With
            // an empty list the loop does not run and nothing is selected.
            for (int i = 0; i < kombo.Items.Count; i++)
            {
                if (!idObjektRizeny.HasValue || idObjektRizeny == 0)
                {
                    kombo.SelectedIndex = 0;
                    break;
                }

                // When both type arguments are the same, the id is matched against the item's own
                // key. Items are cast to the type of the first argument, so the list must hold
                // that type.
                if (objektRizeny.GetType() == objektRidici.GetType())
                {
                    if (objektRizeny.GetType() == typeof(Syvafen.ORS.Business.OkruhPusobnosti) && ((Syvafen.ORS.Business.OkruhPusobnosti)kombo.Items[i]).IdOkruhPusobnosti == idObjektRizeny)
                    {
                        kombo.SelectedIndex = i;
                        break;
                    }

                    if (objektRizeny.GetType() == typeof(Syvafen.ORS.Business.Uvazek) && ((Syvafen.ORS.Business.Uvazek)kombo.Items[i]).IdUvazek == idObjektRizeny)
                    {
                        kombo.SelectedIndex = i;
                        break;
                    }
                }
                else
                {
                    // The only mixed pair handled is a competence area filtered by a job position.
                    // Any other combination leaves the selection unset.
                    if (objektRizeny.GetType() == typeof(Syvafen.ORS.Business.OkruhPusobnosti) && objektRidici.GetType() == typeof(Syvafen.ORS.Business.Uvazek))
                        if (((Syvafen.ORS.Business.OkruhPusobnosti)kombo.Items[i]).IdOkruhPusobnosti == idObjektRizeny)
                        {
                            kombo.SelectedIndex = i;
                            break;
                        }
                }
            }
        }


        /// <summary>
        /// Metoda, která se stará o naplnění formuláře pro zobrazení detailu.
        /// </summary>
        /// <param name="povereniPusobnosti">Objekt, jehož detail se má zobrazit.</param>
        private void naplnFormularDetail(Syvafen.ORS.Business.PovereniPusobnosti povereniPusobnosti)
        {
            if (povereniPusobnosti != null)
            {
                // naplnění polí formuláře daty
                _povereniPusobnostiDetail = povereniPusobnosti;                
                this.dpDetaildOd.SelectedDate = _povereniPusobnostiDetail.PlatnostOd;
                this.txtDetailDuvodOd.Text = _povereniPusobnostiDetail.DuvodOd;
                this.dpDetailDo.SelectedDate = _povereniPusobnostiDetail.PlatnostDo;
                this.txtDetailDuvodDo.Text = _povereniPusobnostiDetail.DuvodDo;
                this.Cursor = Cursors.Wait;
                NaplnDetailKomboBox(new Syvafen.ORS.Business.Uvazek(), _povereniPusobnostiDetail.IdUvazek, new Syvafen.ORS.Business.Uvazek(), null, cbDetailUvazek);
                // This reads the selection that NaplnDetailKomboBox has just made, so it must run
                // after that call. It assumes a non-empty list always has a selected item,
                // otherwise the cast of null throws.
                int idUvazku = cbDetailUvazek.Items.Count > 0 ? ((Syvafen.ORS.Business.Uvazek)cbDetailUvazek.SelectedItem).IdUvazek : 0;

                //pokud je Uvazek neplatný vypíše se červeně v comboboxu
                cbDetailUvazek.Foreground = cbDetailOkruhPusobnosti.Foreground;
                // Zero and the library default both mean "no job position". Only a real id is
                // loaded to check whether it is currently valid.
                if (idUvazku != 0 && idUvazku != Syvafen.Core.Defaults.DefaultInt)
                {
                    Syvafen.ORS.Business.Uvazek u = new Syvafen.ORS.Business.Uvazek(idUvazku);
                    if (!u.JeAktualnePlatny)
                        cbDetailUvazek.Foreground = new SolidColorBrush(Colors.Red);
                }

                // The competence area list depends on the job position id chosen above, so this
                // call must follow the job position combo.
                NaplnDetailKomboBox(new Syvafen.ORS.Business.OkruhPusobnosti(), _povereniPusobnostiDetail.IdOkruhPusobnosti, new Syvafen.ORS.Business.Uvazek(), idUvazku, cbDetailOkruhPusobnosti);                

                refreshNavazaneOkruhyPusobnosti(_povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));

                // The flag is reset after the combos are filled, because filling them raises
                // SelectionChanged handlers.
                _detailChanged = false;
                // Called with null arguments because the audit log handler does not use them.
                // _povereniPusobnostiDetail must already be assigned here, or the handler
                // dereferences null.
                btnRefreshAuditLog_Click(null, null);
                this.Cursor = Cursors.Arrow;
            }
        }

        /// <summary>
        /// Metoda, která se stará o naplnění formuláře pro vytvoření nového objektu.
        /// </summary>
        /// <param name="povereniPusobnosti">Objekt, jehož detail se má zobrazit.</param>
        private void naplnFormularNovy(Syvafen.ORS.Business.PovereniPusobnosti povereniPusobnosti)
        {
            if (povereniPusobnosti != null)
            {
                // naplnění polí formuláře daty
                _povereniPusobnostiDetail = povereniPusobnosti;
                this.dpAddPlatnostOd.SelectedDate = _povereniPusobnostiDetail.PlatnostOd;
                this.txtAddDuvodOd.Text = _povereniPusobnostiDetail.DuvodOd;
                this.dpAddPlatnostDo.SelectedDate = _povereniPusobnostiDetail.PlatnostDo;
                this.txtAddDuvodDo.Text = _povereniPusobnostiDetail.DuvodDo;
                this.Cursor = Cursors.Wait;
                NaplnDetailKomboBox(new Syvafen.ORS.Business.Uvazek(), 0, new Syvafen.ORS.Business.Uvazek(), null, cbAddUvazek);
                // The job position combo was filled with id 0, so this is always the first item in
                // the list. That item then filters the competence areas.
                int idUvazku = cbAddUvazek.Items.Count > 0 ? ((Syvafen.ORS.Business.Uvazek)cbAddUvazek.SelectedItem).IdUvazek : 0;
                NaplnDetailKomboBox(new Syvafen.ORS.Business.OkruhPusobnosti(), _povereniPusobnostiDetail.IdOkruhPusobnosti, new Syvafen.ORS.Business.Uvazek(), idUvazku, cbAddOkruhPusobnosti);
            
                _detailChanged = false;
                this.Cursor = Cursors.Arrow;
            }
        }

        /// <summary>
        /// Změní zobrazení formuláře na položky dle hodnoty proměnné _typZobrazeni.
        /// </summary>
        private void zmenZobrazeni()
        {
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;

                this.Cursor = Cursors.Wait;
                try
                {
                    // This refill is skipped only when the constructor has already filled the
                    // combos from a passed object. The Add button clears the flag, so each new add
                    // starts from fresh lists.
                    if (!_komboboxyNaplneno)
                    {
                        NaplnDetailKomboBox(new Syvafen.ORS.Business.Uvazek(), 0, new Syvafen.ORS.Business.Uvazek(), 0, cbAddUvazek);
                        int idUvazku = cbAddUvazek.Items.Count > 0 ? ((Syvafen.ORS.Business.Uvazek) cbAddUvazek.SelectedItem).IdUvazek : 0;
                        NaplnDetailKomboBox(new Syvafen.ORS.Business.OkruhPusobnosti(), 0, new Syvafen.ORS.Business.Uvazek(), idUvazku, cbAddOkruhPusobnosti);
                    }
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
                this.Cursor = Cursors.Arrow;
                tabAdd.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                // In detail mode the job position and competence area are fixed. Only dates and
                // reasons can change, although save still reads both combos.
                cbDetailUvazek.IsEnabled = cbDetailOkruhPusobnosti.IsEnabled = false;

                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;
                this.refreshPovereniPusobnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Událost nastane při dvojkliku na první tabu
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            Syvafen.ORS.Business.PovereniPusobnosti povereni = (Syvafen.ORS.Business.PovereniPusobnosti)dgPovereniPusobnosti.SelectedItem;
            
            if (povereni != null)
            {
                //naplní obsahem detailní obrazovky a refreshne otevrene taby v detailu
                this._typZobrazeni = enTypZobrazeni.Detail;
                // The view is switched first so the detail tab is visible. The form is filled
                // afterwards.
                this.zmenZobrazeni();

                this.naplnFormularDetail(povereni);
                this.refreshNavazaneUvazky(povereni.IdPovereniPusobnosti, Convert.ToBoolean(this.checkDetailFunkcePlatneZaznamy.IsChecked));
                refreshNavazaneOkruhyPusobnosti(_povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
                tabDetail.IsEnabled = true;
                tabDetail.IsSelected = true;
                e.Handled = true;
            }
            else
            {
                // A double click that leaves no selected row keeps the user on the list.
                tabDetail.IsEnabled = false;
                tabDetail.IsSelected = false;
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Událost nastane po kliknutí na zaškrtávací pole pro zobrazení i neplatných záznamů
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            this.refreshPovereniPusobnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane po stisku tlačítka pro obnovení dat ze serveru.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            this.refreshPovereniPusobnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost stiskem tlačítka přidat.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnPridatOkruhPusobnosti_Click(object sender, RoutedEventArgs e)
        {
            // Clearing the flag forces zmenZobrazeni to refill both add combos from the server.
            _komboboxyNaplneno = false;
            cbAddUvazek.IsEnabled = true;
            cbAddOkruhPusobnosti.IsEnabled = true;
            this._typZobrazeni = enTypZobrazeni.Novy;
            this.zmenZobrazeni();
        }

        /// <summary>
        /// Pokud by chtěl uživatel pokouslit přidat nový zaznam do seznamu pověření do seznamu zaměstnanců
        /// vyvolá se tato událost, která mu oznámí že to tu není povoleno.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnPridatOkruhPovereni_Click(object sender, RoutedEventArgs e)
        {
            // The linked grids are informational. Each assignment has exactly one competence area
            // and one job position, so adding here is refused.
            MessageBox.Show("Pověření působnosti může mít k sobě pouze 1 okruh působnosti", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
        }

        /// <summary>
        /// Pokud by chtěl uživatel pokouslit přidat nový zaznam do seznamu pověření do funkce
        /// vyvolá se tato událost, která mu oznámí že to tu není povoleno.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnPridatUvazek_Click(object sender, RoutedEventArgs e)
        {
            MessageBox.Show("Pověření působnosti může mít k sobě pouze 1 úvazek", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
        }

        //událost, která řeší při comboboxu Uvazek problém komobíku OkruhyPusobnosti, aby vyfiltroval i uvazky
        private void cbDetailUvazek_SelectionChanged(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Each change of job position reloads the competence areas for that position. It
            // passes id 0, so the first area is always selected and the previous choice is
            // dropped.
            int idUvazek = cbDetailUvazek.Items.Count > 0 ? ((Syvafen.ORS.Business.Uvazek)cbDetailUvazek.SelectedItem).IdUvazek : 0;
            NaplnDetailKomboBox(new Syvafen.ORS.Business.OkruhPusobnosti(), 0, new Syvafen.ORS.Business.Uvazek(), idUvazek, cbDetailOkruhPusobnosti);
            _detailChanged = false;
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane po stisku tlačítka "Zpět".
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            this._typZobrazeni = enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }

        /// <summary>
        /// Událost nastane po stisku tlačítka pro uložení změn.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            this._detailChanged = true;
            if (this._detailChanged == true)
            {
                try
                {
                    if (_povereniPusobnostiDetail != null)
                    {
                        _povereniPusobnostiDetail.IdUvazek = cbDetailUvazek.Items.Count == 0 || cbDetailUvazek.SelectedItem == null ? 0 : ((Syvafen.ORS.Business.Uvazek)cbDetailUvazek.SelectedItem).IdUvazek;
                        _povereniPusobnostiDetail.IdOkruhPusobnosti = cbDetailOkruhPusobnosti.Items.Count ==0 || cbDetailOkruhPusobnosti.SelectedItem == null ? 0 : ((Syvafen.ORS.Business.OkruhPusobnosti)cbDetailOkruhPusobnosti.SelectedItem).IdOkruhPusobnosti;
                        _povereniPusobnostiDetail.PlatnostOd = dpDetaildOd.SelectedDate;
                        _povereniPusobnostiDetail.DuvodOd = txtDetailDuvodOd.Text;
                        _povereniPusobnostiDetail.PlatnostDo = dpDetailDo.SelectedDate;
                        _povereniPusobnostiDetail.DuvodDo = txtDetailDuvodDo.Text;

                        // Zero and the library default are both treated as "not selected". The
                        // combo already yields 0 for an empty list or no selection.
                        if (_povereniPusobnostiDetail.IdUvazek == 0 || _povereniPusobnostiDetail.IdUvazek == Syvafen.Core.Defaults.DefaultInt)
                        {
                            MessageBox.Show("Úvazek musí být vybrán", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                            return;
                        }
                        if (_povereniPusobnostiDetail.IdOkruhPusobnosti == 0 || _povereniPusobnostiDetail.IdOkruhPusobnosti == Syvafen.Core.Defaults.DefaultInt)
                        {
                            MessageBox.Show("Okruh působnosti musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                            return;
                        }

                        // The form returns to the list only after a successful save. On a
                        // validation message or an exception the user stays on the detail tab with
                        // the edited values still in the object.
                        _povereniPusobnostiDetail.Ulozit();

                        // Going back through btnZpet_Click reloads the overview, so the saved
                        // change shows in the list.
                        btnZpet_Click(this, e);
                        e.Handled = true;
                    }
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
        }

        /// <summary>
        /// Událost nastane po zaškrtnutí CheckBoxu pro zobrazení i neplatných záznamů
        /// na záložce Navazané funkce.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void checkDetailFunkcePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Both linked grids are reloaded for the record now shown in detail. This needs a
            // record to be open, because _povereniPusobnostiDetail is dereferenced.
            this.refreshNavazaneUvazky(this._povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(this.checkDetailFunkcePlatneZaznamy.IsChecked));
            refreshNavazaneOkruhyPusobnosti(_povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(checkPlatneZaznamyZamestnanci.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane na stisk tlačítka "Obnovit" na záložce Navazané funkce.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnDetailNavazaneUvazkyObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            this.refreshNavazaneUvazky(this._povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(this.checkDetailFunkcePlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane pod stisku tlačítka pro obnovení dat
        /// </summary>
        /// <param name="sender">Objekt který vyvolal tuto událost</param>
        /// <param name="e">Parametry události.</param>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            try
            {
                //Načtení dat a naplnění datového zdroje pro grid dgAuditLog
                dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.PovereniPusobnost, _povereniPusobnostiDetail.IdPovereniPusobnosti);
            }
            catch (Exception ex)
            {
                this.Cursor = Cursors.Arrow;

                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane po kliknutí na tlačítko "Uložit" v sekci Přidat nového.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                Syvafen.ORS.Business.PovereniPusobnosti povereni = new Syvafen.ORS.Business.PovereniPusobnosti();
                povereni.IdOkruhPusobnosti = cbAddOkruhPusobnosti.Items.Count == 0 || cbAddOkruhPusobnosti.SelectedItem == null ? 0 : ((Syvafen.ORS.Business.OkruhPusobnosti)cbAddOkruhPusobnosti.SelectedItem).IdOkruhPusobnosti;
                povereni.IdUvazek = cbAddUvazek.Items.Count == 0 || cbAddUvazek.SelectedItem == null ? 0 : ((Syvafen.ORS.Business.Uvazek)cbAddUvazek.SelectedItem).IdUvazek;
                // The checks run before dates and reasons are copied, so an invalid form never
                // touches those fields. The competence area is checked first, and its message is
                // shown first.
                if (povereni.IdOkruhPusobnosti == 0 || povereni.IdOkruhPusobnosti == Syvafen.Core.Defaults.DefaultInt)
                {
                    MessageBox.Show("Okruh pověření musí být vybrán", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                if (povereni.IdUvazek == 0 || povereni.IdUvazek == Syvafen.Core.Defaults.DefaultInt)
                {
                    MessageBox.Show("Úvazek musí být vybrán", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                povereni.PlatnostOd = dpAddPlatnostOd.SelectedDate;
                povereni.DuvodOd = txtAddDuvodOd.Text;
                povereni.PlatnostDo = dpAddPlatnostDo.SelectedDate;
                povereni.DuvodDo = txtAddDuvodDo.Text;

                povereni.Ulozit();

                // The add form is reset only after a successful save. Setting SelectedIndex on the
                // job position combo raises its SelectionChanged, which reloads the competence
                // areas.
                dpAddPlatnostOd.SelectedDate = null;
                dpAddPlatnostDo.SelectedDate = null;
                txtAddDuvodOd.Clear();
                txtAddDuvodDo.Clear();
                cbAddOkruhPusobnosti.SelectedIndex = 0;
                cbAddUvazek.SelectedIndex = 0;

                btnZpet_Click(this, e);
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Událost nastane při změně v comboboxu. Fitruji Okruhy pusobnosti podle Uvazku pro novy okruh pusobnosti do uvazku.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void cbAddUvazek_SelectionChanged(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            int idUvazek = cbAddUvazek.Items.Count > 0 ? ((Syvafen.ORS.Business.Uvazek)cbAddUvazek.SelectedItem).IdUvazek : 0;
            NaplnDetailKomboBox(new Syvafen.ORS.Business.OkruhPusobnosti(), 0, new Syvafen.ORS.Business.Uvazek(), idUvazek, cbAddOkruhPusobnosti);
            _detailChanged = false;
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Událost nastane po kliknutí na tlačítko "Obnovit" v sekci Funkce zaměstnanců.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnNavazaneOkruhyPusobnosti_Click(object sender, RoutedEventArgs e)
        {
            this.refreshNavazaneOkruhyPusobnosti(_povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
        }

        /// <summary>
        /// Událost nastane po kliknutí na zaškrtávací pole pro zobrazení i neplatných záznamů
        /// v sekci Funkce zaměstnanců.
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void checkPlatneZaznamyNavazaneOkruhyPusobnosti_Checked(object sender, RoutedEventArgs e)
        {
            this.refreshNavazaneOkruhyPusobnosti(_povereniPusobnostiDetail.IdPovereniPusobnosti, Convert.ToBoolean(this.checkPlatneZaznamyZamestnanci.IsChecked));
        }

        /// <summary>
        /// Událost nastane po stisku tlačítka "Zneplatnit".
        /// </summary>
        /// <param name="sender">Objekt, který tuto událost vyvolal.</param>
        /// <param name="e">Parametry události.</param>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // The record is invalidated through its own business object. No confirmation is asked,
            // and the view then returns to the overview, which reloads the list.
            this._povereniPusobnostiDetail.Zneplatnit();
            this._typZobrazeni = enTypZobrazeni.Prehled;
            this.zmenZobrazeni();
        }
    }
}
