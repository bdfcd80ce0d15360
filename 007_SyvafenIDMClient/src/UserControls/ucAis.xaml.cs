/*
 * Manages the agenda information systems (AIS) of one parent OVM in a WPF user control with list,
 * add, detail and audit-log tabs. The constructor stores the display mode and parent OVM and fills
 * the detail form. Tab visibility is applied later, in the Loaded handler, through zmenZobrazeni.
 * Handlers change _typZobrazeni and call zmenZobrazeni, or leave this control by replacing the
 * parent DockPanel's children with another control. Saves and disabling go through AisData with a
 * TraceLog entry written first. _aisDetail holds the AIS the detail handlers work on, and only
 * naplnDetail sets it.
 */
using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.IDM.Properties;
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interakční logika pro ucAis.xaml
    /// </summary>
    public partial class ucAis : UserControl
    {
        /// <summary>
        /// Current display mode, read by zmenZobrazeni; handlers switch it between Prehled, Novy
        /// and Detail.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode passed to the constructor; the Unloaded handler copies it back into _typZobrazeni
        /// so a control that is loaded again starts in its original mode.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        private OVM _ovmDetail;                      // na pozadí uložená instance aktuálně zobrazovaného $$$
        /// <summary>
        /// Assigned only in naplnDetail for a non-null argument; the obnov* grid methods and the
        /// dialog buttons check it for null, while save, disable and audit-log refresh use it
        /// directly.
        /// </summary>
        private Ais _aisDetail;                      // na pozadí uložená instance aktuálně zobrazovaného $$$
        /// <summary>
        /// Chooses what Zpět does: true replaces this control with the OVM detail, false switches
        /// back to the list tab.
        /// </summary>
        private bool _vratitZpetNaDetail;

        /// <summary>
        /// Metoda v závisloti na aktuálním jazytovém nastavení projde všechny prvky
        /// uživatelského prostředí a nastaví jejich texty na místní jazyk.
        /// </summary>
        private void nastavTexty()
        {
            // Fills captions from resources for the current UI culture, so it must run after
            // InitializeComponent has created the named elements.
            this.lblTitle.Content = Properties.Resources.ucAisNadpis;
            this.tabList.Header = Properties.Resources.ucAisTabSeznam;
            this.tabDetail.Header = Properties.Resources.ucAisTabDetail;
            this.tabAdd.Header = Properties.Resources.ucAisTabPridat;
            this.tabAuditLog.Header = Properties.Resources.ucTabAuditLog;

            // texty na záložce Aplikace
            this.tabDetailAplikace.Header = Syvafen.IDM.Properties.Resources.AplikaceIS;

            // texty na záložce Uživatelé
            this.tabDetailUzivatele.Header = Syvafen.IDM.Properties.Resources.Uzivatele;

            // texty pro pole v popiskování na záložkách pro přidání a detailu
            this.lblAddNazev.Content = Syvafen.IDM.Properties.Resources.DetailAisNazev;
            // Add and detail forms share the same resource for each field, so both tabs always
            // show matching captions.
            this.lblDetailNazev.Content = Syvafen.IDM.Properties.Resources.DetailAisNazev;

            this.lblAddKod.Content = Syvafen.IDM.Properties.Resources.DetailAisKod;
            this.lblDetailKod.Content = Syvafen.IDM.Properties.Resources.DetailAisKod;

            this.lblAddOvm.Content = Syvafen.IDM.Properties.Resources.OrganVerejneMoci;
            this.lblDetailOvm.Content = Syvafen.IDM.Properties.Resources.OrganVerejneMoci;

            this.lblAddPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;
            this.lblDetailPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;

            this.lblAddPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;
            this.lblDetailPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;

            this.lblAddDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;
            this.lblDetailDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;

            this.lblAddDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;
            this.lblDetailDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;

            this.lblAddLuRob.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRob;
            this.lblDetailLuRob.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRob;

            this.lblAddLuRos.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRos;
            this.lblDetailLuRos.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRos;

            this.lblAddLuRuian.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRuian;
            this.lblDetailLuRuian.Content = Syvafen.IDM.Properties.Resources.DetailAisLuRuian;

            // jazykové nastavení ošetřování neplatných záznamů
            this.checkPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;

            // jazykové nastavení ošetřování neplatných záznamů na záložce aplikace
            this.checkDetailAplikacePlatneZaznamy.Content = Client.Properties.Resources.ZobrazitNeplatneZaznamy;
        }

        /// <summary>
        /// Konstruktor pro uživatelský prvek - správu AIS.
        /// </summary>
        /// <param name="typZobrazeni">Parametr určující, zda má být prvek zobrazen v režimu zobrazení detailu objektu nebo v režimu přidání/editování objektu do seznamu.</param>
        /// <param name="ovm">Instance OVM určující rodičovský objekt</param>
        /// <param name="ais">Instance Ais určující aktuálně zobrazovaný objekt</param>
        /// <param name="zpetNaDetail">Nastavuje, zda se tlačítkem Zpět vrátit na detail OVM</param>
        public ucAis(enTypZobrazeni typZobrazeni, OVM ovm, Ais ais, bool zpetNaDetail)
        {
            // Creates the XAML elements; every later step in the constructor touches named
            // controls and needs them to exist.
            InitializeComponent();
            nastavTexty();
            // Both fields start with the same mode; only _typZobrazeni is changed later by
            // handlers.
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _ovmDetail = ovm;
            _vratitZpetNaDetail = zpetNaDetail;
            // Data is loaded here, but tab layout waits for Loaded. For example, ucAis(Detail,
            // ovm, savedAis, true) fills the detail fields now and shows the detail tab once
            // loaded.
            naplnDetail(ais);
        }

        /// <summary>
        /// Metoda, která se stará o naplnění datagridu agendových informačních systémů.
        /// Je nutné mít zadán ovm rodiče.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy">Indikátor zobrazení neplatných záznamů</param>
        private void obnovDataGrid(bool zobrazitNeplatneZaznamy)
        {
            // Uses _ovmDetail.IdOVM, so a parent OVM is required; the flag picks between all AIS
            // records of that OVM and only the active ones.
            dgAis.ItemsSource = zobrazitNeplatneZaznamy ? Syvafen.IDM.Business.Ais.GetListOfAllAis(_ovmDetail.IdOVM) : Syvafen.IDM.Business.Ais.GetListOfActiveAis(_ovmDetail.IdOVM);
        }

        /// <summary>
        /// Metoda, která se stará o naplnění datagridu aplikací instance AIS.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy">Indikátor zobrazení neplatných záznamů</param>
        private void obnovAplikaceDataGrid(bool zobrazitNeplatneZaznamy)
        {
            // obnoví data v datagridu pouze pokud je nastaven objekt
            if (_aisDetail != null)
                dgAplikace.ItemsSource = zobrazitNeplatneZaznamy ? _aisDetail.GetAllApplications() : _aisDetail.GetActiveApplications();
        }

        /// <summary>
        /// Metoda, která se stará o naplnění datagridu uživatelů instance AIS.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy">Indikátor zobrazení neplatných záznamů</param>
        private void obnovUzivateleDataGrid(bool zobrazitNeplatneZaznamy)
        {
            // obnoví data v datagridu pouze pokud je nastaven objekt
            if (_aisDetail != null)
            {
                // načteme uživatele s appRole
                var users = zobrazitNeplatneZaznamy ? _aisDetail.GetAllUzivatel() : _aisDetail.GetActiveUzivatel();

                // přidáme uživatele s odkazem na interní role
                var internalUsers = zobrazitNeplatneZaznamy ? _aisDetail.GetAllUzivatelAccessingByInterniRole() : _aisDetail.GetActiveUzivatelAccessingByInterniRole();
                // Users reached through internal roles are appended after the app-role users in
                // the same list, so the grid shows both groups together; no duplicates are removed
                // here.
                foreach (var internalUser in internalUsers)
                    users.Add(internalUser);

                // naplníme datagrid
                dgUzivatele.ItemsSource = users;
            }
        }

        /// <summary>
        /// Metoda zajištující rozložení prvků uživatelského rozhraní v závislosti na typu zobrazení (Prehled,Novy,Detail)
        /// </summary>
        private void zmenZobrazeni()
        {
            // nastavení viditelnosti záložek
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                // New mode hides list, detail and audit log and shows only the add form.
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;

                // Selecting after changing visibility makes the only visible tab the active one.
                tabAdd.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                // Detail mode shows the detail tab together with its audit log.
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;

                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                // skrytí ostatních tabů
                tabAdd.Visibility = Visibility.Collapsed;
                // List mode hides the other tabs and reloads the grid every time it is entered;
                // Convert.ToBoolean turns an unset (null) checkbox into false, meaning active
                // records only. Any other mode value leaves the tabs unchanged.
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;

                // zobrazit tento tab
                tabList.Visibility = Visibility.Visible;

                // naplnit tabulku daty
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                // Selecting the list tab after the grid is filled shows it already populated.
                tabList.IsSelected = true;

            }
        }

        /// <summary>
        /// Metoda, která naplní detail vstupním parametrem daty.
        /// Pokud je na vstupu null, vyplní se záložka hodnotami pro přidání.
        /// </summary>
        private void naplnDetail(Ais ais)
        {

            // vyplnění záložky Detail
            if (ais != null)
            {
                // Stored before the Exists check, so a new unsaved instance is also kept as the
                // current AIS.
                _aisDetail = ais;
                // Exists separates a stored record, which fills the detail tab, from a new object,
                // which only prefills the add form.
                if (ais.Exists())
                {
                    txtDetailNazev.Text = _aisDetail.Nazev;
                    // The numeric code is shown as text and parsed back to a number on save.
                    txtDetailKod.Text = _aisDetail.KodAis.ToString();
                    // The OVM name comes from the AIS's own Ovm reference, not from _ovmDetail.
                    txtDetailOvm.Text = _aisDetail.Ovm.NazevOVM;

                    checkDetailLuRob.IsChecked = _aisDetail.PouzivatLokalniUlozisteRob;
                    checkDetailLuRos.IsChecked = _aisDetail.PouzivatLokalniUlozisteRos;
                    checkDetailLuRuian.IsChecked = _aisDetail.PouzivatLokalniUlozisteRuian;
                    checkDetailAgendaAccess.IsChecked = _aisDetail.IsAccessAgendaControlled;
                    checkInternalRoleAccess.IsChecked = _aisDetail.IsAccessApplicationControlled;

                    // Validity dates may be null; the date pickers take nullable values.
                    dpDetailOd.SelectedDate = _aisDetail.PlatnostOd;
                    txtDetailOd.Text = _aisDetail.DuvodOd;
                    dpDetailDo.SelectedDate = _aisDetail.PlatnostDo;
                    txtDetailDo.Text = _aisDetail.DuvodDo;

                    // obnovit seznama aplikací
                    obnovAplikaceDataGrid(Convert.ToBoolean(checkDetailAplikacePlatneZaznamy.IsChecked));

                    // obnovit seznam uživatelů
                    obnovUzivateleDataGrid(Convert.ToBoolean(checkDetailUzivatelePlatneZaznamy.IsChecked));

                    // načíst audit log
                    btnRefreshAuditLog_Click(null, null);

                    // kontrola, zda AIS má certifikát 
                    Certifikat cert = new Certifikat();
                    // Looks up the certificate belonging to this AIS by its id.
                    cert.DejCertifikatAisu(_aisDetail.IdAis);
                    // With a certificate, the update, probe and local-storage/access controls
                    // become usable; without one they are disabled and keep the loaded values,
                    // which are still written back on save.
                    if (cert.Existuje())
                    {
                        btnAktualizovatZRPP.IsEnabled = true;
                        btnAktualizovatZRruian.IsEnabled = true;
                        btnIszrProbe.IsEnabled = true;
                        checkDetailLuRob.IsEnabled = true;
                        checkDetailLuRos.IsEnabled = true;
                        checkDetailLuRuian.IsEnabled = true;
                        checkDetailAgendaAccess.IsEnabled = true;
                        checkInternalRoleAccess.IsEnabled = true;
                    }
                    else
                    {
                        btnAktualizovatZRPP.IsEnabled = false;
                        btnAktualizovatZRruian.IsEnabled = false;
                        btnIszrProbe.IsEnabled = false;
                        checkDetailLuRob.IsEnabled = false;
                        checkDetailLuRos.IsEnabled = false;
                        checkDetailLuRuian.IsEnabled = false;
                        checkDetailAgendaAccess.IsEnabled = false;
                        checkInternalRoleAccess.IsEnabled = false;
                    }
                }
                else
                {
                    //naplnit zbytek fomuláře potřebnými hodnotami
                    txtAddOvm.Text = _ovmDetail.NazevOVM;
                }
            }
            else
            {
                //naplnit pouze OVM, pokud je známé
                if (_ovmDetail != null)
                {
                    // With no AIS given, only the OVM name is prefilled, and only when a parent
                    // OVM is known.
                    txtAddOvm.Text = _ovmDetail.NazevOVM;
                }
            }
        }

        /// <summary>
        /// Opens the selected row in detail mode; an empty selection does nothing.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // načíst detail do detailní záložky 
            var ais = (Ais)dgAis.SelectedItem;
            if (ais != null)
            {
                // Mode is switched and tabs rearranged before the detail is filled; Detail mode
                // itself loads no data, so naplnDetail supplies it.
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnDetail(ais);
                // Marks the double click handled so it is not routed further.
                e.Handled = true;
            }
        }

        /// <summary>
        /// Leaves this control for the application detail; this expects Parent to be a DockPanel.
        /// </summary>
        private void OnAplGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // přepnout zobrazení do detailu vybrané aplikace
            var app = (Aplikace)dgAplikace.SelectedItem;
            if (app != null)
            {
                var parentPanel = this.Parent as DockPanel;
                parentPanel.Children.Clear();
                // The new control receives true for its last argument, the same flag this control
                // uses for returning to a parent detail.
                parentPanel.Children.Add(new ucAplikace(enTypZobrazeni.Detail, app.Ais, app, true));
                e.Handled = true;
            }
        }

        /// <summary>
        /// Leaves this control for the access management of the selected user, again by replacing
        /// the DockPanel content.
        /// </summary>
        private void OnUzivGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // přepnout zobrazení do detailu vybraného uživatele
            var user = (Uzivatel)dgUzivatele.SelectedItem;
            if (user != null)
            {
                var parentPanel = this.Parent as DockPanel;
                parentPanel.Children.Clear();
                parentPanel.Children.Add(new ucPristupyZamestnancu(user));
                e.Handled = true;
            }
        }

        /// <summary>
        /// Writes the detail form back into _aisDetail and saves it; any exception is caught and
        /// shown in the error dialog.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Starts from the shared default value that the later check compares against.
                int ovmKod = Defaults.DefaultInt;

                // Name and code are required; empty text stops the save before anything changes.
                if (string.IsNullOrEmpty(txtDetailKod.Text) || string.IsNullOrEmpty(txtDetailNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                // prověří validitu kódu AIS
                Int32.TryParse(txtDetailKod.Text, out ovmKod);
                // TryParse has overwritten ovmKod, setting it to 0 on failure (for example "12a")
                // and to the parsed value on success, so the comparison is against that result.
                if (ovmKod == Defaults.DefaultInt)
                {
                    MessageBox.Show("Kód agendového informačího systému musí být číslo.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                // nastavit vybrané hodnoty
                _aisDetail.Nazev = txtDetailNazev.Text;
                // The code text is parsed again with Convert.ToInt32, which throws on input it
                // cannot parse; the catch block shows that.
                _aisDetail.KodAis = Convert.ToInt32(txtDetailKod.Text);
                // IsChecked.Value throws if a checkbox is in the indeterminate (null) state; that
                // also ends in the catch block.
                _aisDetail.PouzivatLokalniUlozisteRob = checkDetailLuRob.IsChecked.Value;
                _aisDetail.PouzivatLokalniUlozisteRos = checkDetailLuRos.IsChecked.Value;
                _aisDetail.PouzivatLokalniUlozisteRuian = checkDetailLuRuian.IsChecked.Value;
                _aisDetail.IsAccessAgendaControlled = checkDetailAgendaAccess.IsChecked.Value;
                _aisDetail.IsAccessApplicationControlled = checkInternalRoleAccess.IsChecked.Value;
                _aisDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _aisDetail.DuvodOd = txtDetailOd.Text;
                _aisDetail.PlatnostDo = dpDetailDo.SelectedDate;
                _aisDetail.DuvodDo = txtDetailDo.Text;

                // log uložení
                TraceLog tl = new TraceLog();
                // The trace entry is written before saving, so an attempt is logged even if Save
                // throws.
                tl.TraceAction(string.Format("EmployeeID = {0}, Saving AIS {1} {2} {3}", Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _aisDetail.IdAis, _aisDetail.KodAis, _aisDetail.Nazev), "ucAis.Save");

                // Passed by ref, so Save can replace the instance held in _aisDetail.
                new AisData().Save(ref _aisDetail);

                // zobrazení aktualizovaného záznamu
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                // přechod na zobrazení detailu ÚOVM
                var parentPanel = this.Parent as DockPanel;
                // After saving, this control is replaced by the detail of the parent OVM.
                parentPanel.Children.Clear();
                parentPanel.Children.Add(new ucOvm(enTypZobrazeni.Detail, _ovmDetail));
                e.Handled = true;
            }
            catch (Exception ex)
            {
                // Any failure during validation, logging, saving or navigation is reported here
                // instead of escaping the click handler.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Builds a new AIS from the add form under the parent OVM and saves it.
        /// </summary>
        private void btnAdd_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // TryParse below overwrites this value.
                int ovmKod = 0;

                if (string.IsNullOrEmpty(txtAddKod.Text) || string.IsNullOrEmpty(txtAddNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                // prověří validitu kódu AIS
                Int32.TryParse(txtAddKod.Text, out ovmKod);
                // Zero rejects both text that is not a number (TryParse yields 0, e.g. "abc") and
                // the literal code 0.
                if (ovmKod == 0)
                {
                    MessageBox.Show("Kód agendového informačího systému musí být kladné celé číslo.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                else
                {
                    var ais = new Ais();

                    ais.Nazev = txtAddNazev.Text;
                    ais.KodAis = Convert.ToInt32(txtAddKod.Text);
                    // The new record is attached to the parent OVM held by this control.
                    ais.IdOvm = _ovmDetail.IdOVM;
                    ais.PouzivatLokalniUlozisteRob = checkAddLuRob.IsChecked.Value;
                    ais.PouzivatLokalniUlozisteRos = checkAddLuRos.IsChecked.Value;
                    ais.PouzivatLokalniUlozisteRuian = checkAddLuRuian.IsChecked.Value;
                    ais.PlatnostOd = dpAddOd.SelectedDate;
                    ais.DuvodOd = txtAddOd.Text;
                    ais.PlatnostDo = dpAddDo.SelectedDate;
                    ais.DuvodDo = txtAddDo.Text;

                    // log vložení
                    TraceLog tl = new TraceLog();
                    tl.TraceAction(string.Format("EmployeeID = {0}, Inserting AIS {1} {2}", Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, ais.KodAis, ais.Nazev), "ucAis.Insert");

                    // Stores the new AIS through the same Save used for edits.
                    new AisData().Save(ref ais);

                    // vyčistit formulář
                    checkAddLuRob.IsChecked = false;
                    checkAddLuRos.IsChecked = false;
                    checkAddLuRuian.IsChecked = false;
                    dpAddOd.SelectedDate = null;
                    dpAddDo.SelectedDate = null;
                    txtAddNazev.Clear();
                    txtAddKod.Clear();
                    txtAddOd.Clear();
                    txtAddDo.Clear();

                    // zobrazení aktualizovaného záznamu
                    obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                    // přechod na zobrazení detailu ÚOVM
                    var parentPanel = this.Parent as DockPanel;
                    parentPanel.Children.Clear();
                    parentPanel.Children.Add(new ucOvm(enTypZobrazeni.Detail, _ovmDetail));
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Switches to the add tab without loading data.
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        /// <summary>
        /// Reloads the list with the current active-only or all-records choice.
        /// </summary>
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // true returns to the parent OVM detail; false stays in this control on the list tab.
            if (_vratitZpetNaDetail)
            {
                // přepnout zpět do detailu určitého OVM
                var parentPanel = this.Parent as DockPanel;
                parentPanel.Children.Clear();
                parentPanel.Children.Add(new ucOvm(enTypZobrazeni.Detail, _ovmDetail));
            }
            else
            {
                // Entering list mode also reloads the grid inside zmenZobrazeni.
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        /// <summary>
        /// Opens the add form for a new application belonging to the current AIS.
        /// </summary>
        private void btnDetailAplikacePridat_Click(object sender, RoutedEventArgs e)
        {
            var app = new Aplikace();

            // vyplnit Id AIS nové aplikace
            app.IdAis = _aisDetail.IdAis;

            // přepnout zobrazení do přidání aplikace
            var parentPanel = this.Parent as DockPanel;
            parentPanel.Children.Clear();
            parentPanel.Children.Add(new ucAplikace(enTypZobrazeni.Novy, app.Ais, app, true));
            e.Handled = true;
        }

        private void btnDetailAplikaceObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Reloads applications with the current active-only or all-records choice.
            obnovAplikaceDataGrid(Convert.ToBoolean(checkDetailAplikacePlatneZaznamy.IsChecked));
        }

        private void btnDetailUzivateleObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Reloads users with the current active-only or all-records choice.
            obnovUzivateleDataGrid(Convert.ToBoolean(checkDetailUzivatelePlatneZaznamy.IsChecked));
        }

        private void btnDetailUzivatelePridat_Click(object sender, RoutedEventArgs e)
        {
            // vstup do frmUserAccessing - přístupy uživatelů
            var uzivatelFrm = new frmUserAccessing(_aisDetail);
            // ShowDialog blocks until the dialog closes, so the refresh below reflects changes
            // made in it.
            uzivatelFrm.ShowDialog();
            obnovUzivateleDataGrid(Convert.ToBoolean(checkDetailUzivatelePlatneZaznamy.IsChecked));
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Loads audit entries for the Ais class and the current id; naplnDetail calls this
            // handler with null arguments, which is fine because neither is used.
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.Ais, _aisDetail.IdAis);
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // Each checkbox handler re-queries its grid with the checkbox's current state.
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void checkDetailAplikacePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            obnovAplikaceDataGrid(Convert.ToBoolean(checkDetailAplikacePlatneZaznamy.IsChecked));
        }

        private void checkDetailUzivatelePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            obnovUzivateleDataGrid(Convert.ToBoolean(checkDetailUzivatelePlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Metoda ošetřuje načtení uživatelského prvku.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // Applies the tab layout once the control is loaded; in list mode this also fills the
            // grid for the first time.
            zmenZobrazeni();
        }

        /// <summary>
        /// Metoda ošetřuje uzavření uživatelského prvku.
        /// </summary>
        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Restores the constructor's mode so the next Loaded applies the original layout.
            _typZobrazeni = _defaultZobrazeni;
        }

        /// <summary>
        /// Disables the current AIS and then returns to the parent OVM detail.
        /// </summary>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // log zneplatnění
            TraceLog tl = new TraceLog();
            // Logs employee, id, code and name before the disable call.
            tl.TraceAction(string.Format("EmployeeID = {0}, Disabling AIS {1} {2} {3}", Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec, _aisDetail.IdAis, _aisDetail.KodAis, _aisDetail.Nazev), "ucAis.Disable");

            // Passed by ref, so Disable can replace the instance held in _aisDetail.
            new AisData().Disable(ref _aisDetail);

            // přechod na zobrazení detailu ÚOVM
            var parentPanel = this.Parent as DockPanel;
            parentPanel.Children.Clear();
            parentPanel.Children.Add(new ucOvm(enTypZobrazeni.Detail, _ovmDetail));
        }

        private void btnAktualizovatZRPP_Click(object sender, RoutedEventArgs e)
        {
            if (_aisDetail != null)
            {
                // Opens the ZRPP update as a modal dialog for the current AIS.
                var aktZRPP = new ucAktualizaceZRPP(_aisDetail);
                aktZRPP.ShowDialog();
            }
        }

        private void btnAktualizovatZRruian_Click(object sender, RoutedEventArgs e)
        {
            if (_aisDetail != null)
            {
                // Checks the stored flag on _aisDetail, not the checkbox, so an unsaved change to
                // the RUIAN checkbox has no effect here.
                if (_aisDetail.PouzivatLokalniUlozisteRuian == true)
                {
                    var aktRuian = new frmRuianPlneni(_aisDetail);
                    aktRuian.ShowDialog();
                }
                else
                {
                    MessageBox.Show("Není povoleno používání lokálního úložiště RUIAN. Data nelze aktualizovat.", "Aktualizace dat RUIAN", MessageBoxButton.OK, MessageBoxImage.Warning);
                }
            }
        }

        private void btnIszrProbe_Click(object sender, RoutedEventArgs e)
        {
            if (_aisDetail != null)
            {
                // Opens the ISZR probe dialog modally for the current AIS.
                frmIszrProbe iszrProbe = new frmIszrProbe(_aisDetail);
                iszrProbe.ShowDialog();
            }
        }
    }
}
