/*
 * Code-behind for a WPF user control that shows OVM records in three modes: a list, an add form
 * and a detail form. The _typZobrazeni field chooses which tabs are visible, and zmenZobrazeni
 * applies it on Loaded and after each save, add, disable or back action. Selecting a record runs
 * naplnDetail, which fills the detail form and loads the linked Ais grid, the audit log and the
 * outgoing-mail settings. Saving writes the OVM first and then the mail settings through
 * OdchoziPostaUlozitUdaje, which shares idEmail and the remembered SMTP login and password with
 * the load path. Ais records open by replacing this control in its parent DockPanel with a ucAis.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

using Syvafen.IDM.Business;
using Syvafen.IDM.Data;

using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucOvm.xaml
    /// </summary>
    public partial class ucOvm : UserControl
    {
        /// <summary>
        /// zobrazaný typ
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode passed to the constructor; UserControl_Unloaded copies it back into _typZobrazeni,
        /// so a reloaded control starts in its initial mode again.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Record shown in the detail form, set only by naplnDetail; the Ais grid, audit log, save,
        /// disable, test e-mail and new-Ais handlers dereference it, so they depend on naplnDetail
        /// having run first.
        /// </summary>
        private OVM _ovmDetail;
        /// <summary>
        /// pokud se při prvotním naplnění spustí TxtChanged, nedojde k nastavení ProbehlaZmena na true
        /// </summary>
        private bool _prvotniNaplneniFormulare;

        /// <summary>
        /// Byla ve formuláři provedena změna?
        /// </summary>
        public bool ProbehlaZmena { get; set; }

        /// <summary>
        /// Nastavení textů na liště.
        /// </summary>
        private void nastavTexty()
        {
            // The add and detail tabs use the same label resources, so both forms show identical
            // captions for name, code, validity dates and reasons.
            lblTitle.Content = Syvafen.IDM.Client.Properties.Resources.ucOvmNadpis;

            tabList.Header = Syvafen.IDM.Client.Properties.Resources.ucOvmTabSeznam;
            tabDetail.Header = Syvafen.IDM.Client.Properties.Resources.ucOvmTabDetail;
            tabAdd.Header = Syvafen.IDM.Client.Properties.Resources.ucOvmTabPridat;
            tabAuditLog.Header = Syvafen.IDM.Client.Properties.Resources.ucTabAuditLog;
            tabDetailAis.Header = Syvafen.IDM.Client.Properties.Resources.AgendoveISMn;

            lblAddNazev.Content = Syvafen.IDM.Properties.Resources.DetailOvmNazev;
            lblDetailNazev.Content = Syvafen.IDM.Properties.Resources.DetailOvmNazev;

            lblAddKod.Content = Syvafen.IDM.Properties.Resources.DetailOvmKod;
            lblDetailKod.Content = Syvafen.IDM.Properties.Resources.DetailOvmKod;

            lblAddPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;
            lblDetailPlatnostOd.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostOd;

            lblAddPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;
            lblDetailPlatnostDo.Content = Syvafen.IDM.Properties.Resources.DetailPlatnostDo;

            lblAddDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;
            lblDetailDuvodOd.Content = Syvafen.IDM.Properties.Resources.DetailDuvodOd;

            lblAddDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;
            lblDetailDuvodDo.Content = Syvafen.IDM.Properties.Resources.DetailDuvodDo;

            checkPlatneZaznamy.Content = Syvafen.IDM.Client.Properties.Resources.ZobrazitNeplatneZaznamy;
            checkDetailAisPlatneZaznamy.Content = Syvafen.IDM.Client.Properties.Resources.ZobrazitNeplatneZaznamy;
        }

        /// <summary>
        /// Tab visibility is not set here; it is applied by zmenZobrazeni when the Loaded event
        /// fires, after the detail form has been filled.
        /// </summary>
        public ucOvm(enTypZobrazeni typZobrazeni, OVM detailOvm)
        {
            InitializeComponent();

            nastavTexty();

            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            ProbehlaZmena = false;

            // With a null record the detail form stays empty, which suits the list and add modes.
            if (detailOvm != null)
                naplnDetail(detailOvm);
            
        }

        /// <summary>
        /// Obnoví Data Grid přehledu OVM.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy"></param>
        private void obnovDataGrid(bool zobrazitNeplatneZaznamy)
        {
            // The grid is only replaced on success; if loading fails, an error dialog appears and
            // the grid keeps its previous items.
            try
            {
                // naplním Data Grid přehledu OVM
                System.Collections.Generic.List<IDM.Business.OVM> seznamOvm = Seznamy.DejSeznamOVM(zobrazitNeplatneZaznamy);
                dgOvm.ItemsSource = seznamOvm;
            }
            catch (Exception ex)
            {
                Syvafen.IDM.Client.msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }


        /// <summary>
        /// Passing true loads every Ais of the current OVM, including invalid ones; false loads
        /// only the active ones.
        /// </summary>
        private void obnovAisDataGrid(bool zobrazitNeplatneZaznamy)
        {
            try
            {
                // obnovim Data Grid Agendovych IS OVM 
                List<Ais> seznamZam = (zobrazitNeplatneZaznamy) ? _ovmDetail.GetOvmAllAisList() : _ovmDetail.GetOvmActiveAisList();
                dgAis.ItemsSource = seznamZam;
            }
            catch (Exception ex)
            {
                Syvafen.IDM.Client.msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Podle nastavení typu zobrazení nastaví dostupné záložky a nastaví 
        /// viditelnou záložku podle aktuálního nastavení.
        /// </summary>
        private void zmenZobrazeni()
        {
            // In each mode one main tab is shown and selected, and the rest are hidden;
            // tabDalsiUdajeOvm copies the visibility of the main tab only when the session passes
            // the check for function 102.
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabAuditLog.Visibility = Visibility.Hidden;
                tabAdd.Visibility = Visibility.Visible;
                // Example: in Novy mode with the permission, tabAdd is Visible, so
                // tabDalsiUdajeOvm becomes Visible; without the permission it is Hidden.
                tabDalsiUdajeOvm.Visibility = Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(102) ? tabAdd.Visibility : Visibility.Hidden;
                tabAdd.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabList.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Visible;
                tabDalsiUdajeOvm.Visibility = Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(102) ? tabDetail.Visibility : Visibility.Hidden;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
            }
            else if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Hidden;
                tabDetail.Visibility = Visibility.Hidden;
                tabAuditLog.Visibility = Visibility.Hidden;
                // tabDetail was set to Hidden on the line above, so in the list mode the
                // additional-data tab is always hidden.
                tabDalsiUdajeOvm.Visibility = tabDetail.Visibility;
                tabList.Visibility = Visibility.Visible;
                // Convert.ToBoolean turns an unset (null) checkbox into false, so the list is
                // reloaded with active records only; this happens every time the list mode is
                // applied.
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Fills the detail fields, stores the record in _ovmDetail and loads the data that depends
        /// on it; a null argument changes nothing.
        /// </summary>
        private void naplnDetail(OVM ovm)
        {
            if (ovm != null)
            {
                _ovmDetail = ovm;
                txtDetailNazev.Text = _ovmDetail.NazevOVM;
                txtDetailKod.Text = _ovmDetail.KodOVM;
                dpDetailDo.SelectedDate = _ovmDetail.PlatnostDo;
                dpDetailOd.SelectedDate = _ovmDetail.PlatnostOd;
                txtDetailDo.Text = _ovmDetail.DuvodDo;
                txtDetailOd.Text = _ovmDetail.DuvodOd;

                obnovAisDataGrid(Convert.ToBoolean(checkDetailAisPlatneZaznamy.IsChecked));
                // The handler ignores its arguments, so calling it with nulls just reloads the
                // audit log for the record now in _ovmDetail.
                btnRefreshAuditLog_Click(null, null);
                _prvotniNaplneniFormulare = true;

                // The mail fields are filled after the flag is set; the detail text boxes above
                // were filled while it was still false, so those assignments do not set
                // ProbehlaZmena.
                OdchoziPostaNaplnUdaje(_ovmDetail.IdOVM);
            }
        }

        // naplní detail odchozí pošty určené pro OVM
        private int idEmail = Syvafen.Core.Defaults.DefaultInt;

        /// <summary>
        /// Last loaded or typed SMTP login and password; checkPouzitSitovePovereni_Changed puts
        /// them back into the boxes after it has cleared them.
        /// </summary>
        private string pomSmtpLogin = string.Empty;
        private string pomSmtpHeslo = string.Empty;

        /// <summary>
        /// An IdOVM of 0 leaves the mail fields and idEmail as they are. Otherwise the settings for
        /// the OVM are loaded into the mail tab, and idEmail records which stored mail record the
        /// next save should target.
        /// </summary>
        private void OdchoziPostaNaplnUdaje(int idOvm)
        {
            if (idOvm == 0) return;
            // vyhledám parametry odchozí pošty určené pro dané OVM
            // naplním control pro uložení e-mailu
             Syvafen.Core.Business.Mail email = new Syvafen.Core.Business.Mail(idOvm);
            if (email == null) return;

            txtOdesilatelEmail.Text = email.Odesilatel;
            txtSmtpServer.Text = email.SmtpServer;
            // When idMail equals Defaults.DefaultInt no stored record was found, so the port box
            // is left empty instead of showing the default port value.
            txtSmtpPort.Text = email.idMail == Syvafen.Core.Defaults.DefaultInt ? "" : email.SmtpPort.ToString() ;
            txtSmtpLogin.Text = email.PrihlasovaciJmeno;
            txtSmtpHeslo.Text = email.PrihlasovaciHeslo;

            // login a heslo si pamatuji pro případ přepínání síťového pověření
            pomSmtpLogin = txtSmtpLogin.Text;
            pomSmtpHeslo = txtSmtpHeslo.Text;

            checkPouzitSitovePovereni.IsChecked = email.SmtpPouzitSitovePovereni;
            // The save path reads idEmail, so a later save targets this loaded record.
            idEmail = email.idMail;   
        }

        /// <summary>
        /// upravit záznam dvojklikem myši
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // v gridu je vybraný záznam
            IDM.Business.OVM vybranyOvm = (IDM.Business.OVM)dgOvm.SelectedItem;
            // Only a selected row opens the detail; a double-click with no selection just returns
            // focus to the list tab.
            if (vybranyOvm != null)
            {
                naplnDetail(vybranyOvm);
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                e.Handled = true;
            }
            else
            {
                tabList.IsSelected = true;
            }
        }
        private void OnAisGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // v gridu je vybraný záznam
            IDM.Business.Ais ais = (IDM.Business.Ais)dgAis.SelectedItem;
            if (ais != null)
            {
                // The control replaces itself inside its parent DockPanel with a ucAis in Detail
                // mode for the chosen Ais and this OVM.
                DockPanel parentDp = this.Parent as DockPanel;
                parentDp.Children.Clear();
                parentDp.Children.Add(new ucAis(enTypZobrazeni.Detail, _ovmDetail, ais, true));
                e.Handled = true;
            }
            else
            {
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// pošle testovací e-mail všem administrátorům OVM
        /// </summary>
        private void btnPoslatTestEmail_Click(object sender, RoutedEventArgs e)
        {
            List<string> mailList = new List<string>();

            // Získá e-mail všem administrátorům.
            foreach (Uzivatel uzivatel in Seznamy.DejSeznamUzivateluOvm(_ovmDetail.IdOVM))
            {
                if (uzivatel.JeAdmin)
                {
                    IDM.Business.Zamestnanec zam = new IDM.Business.Zamestnanec(uzivatel.IdZamestnanec);
                    if (!mailList.Exists(item => item.ToLower() == zam.Mail.ToLower()) && zam.Mail != string.Empty)
                        mailList.Add(zam.Mail);
                }
            }

            // This exception is not caught in the handler, so it propagates out of the click
            // event.
            if (mailList.Count == 0)
                throw new Syvafen.Core.Exceptions.DataException(
                    string.Format("Pro OVM '{0}' nebyly nalezeny žádné e-mailové adresy uživatelů s rolí Administrátor.",
                                  _ovmDetail.KodOVM + " " + _ovmDetail.NazevOVM));

            // projdu všechny adresy 
            foreach (string mail in mailList)
            {               
                // načtu nastavení smtp serveru 
                var objectMail = new Syvafen.Core.Business.Mail(_ovmDetail.IdOVM);
                // The SMTP settings are reloaded for every address. A negative idMail means none
                // are stored, so a message is shown and nothing is sent.
                if (objectMail.idMail < 0)
                {
                    MessageBox.Show("Poštovní server pro OVM není nakonfigurován.", "Odeslání e-mailu",MessageBoxButton.OK, MessageBoxImage.Asterisk);
                    return;
                }

                // Each message goes to a single address, so every administrator gets a separate
                // e-mail.
                var addr = new List<string>();
                addr.Add(mail);
                objectMail.Adresati = addr;

                string predmetMailu = String.Format("Helios Administrace - testovací e-mail pro ověřování expirace certifikátů");
                string telMailu = String.Format("Helios Administrace - testovací e-mail pro ověřování expirace certifikátů, OVM {0}", _ovmDetail.KodOVM + " " + _ovmDetail.NazevOVM);
               
                this.Cursor = Cursors.Wait;
                try
                {
                    Syvafen.Core.Business.SmtpMail.OdeslatMail(objectMail, telMailu, predmetMailu);
                }
                catch (Exception exMail)
                {
                    // The first failure stops the loop: addresses already sent to stay sent, later
                    // ones are skipped, and the exception and inner-exception messages are shown.
                    this.Cursor = Cursors.Arrow;
                    MessageBox.Show("Problém při odeslání e-mailu: " + exMail.Message + Environment.NewLine + (exMail.InnerException == null ? "" : exMail.InnerException.Message), "Odeslání e-mailu", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                this.Cursor = Cursors.Arrow;
            }

            this.Cursor = Cursors.Arrow;
            // Reached only when every address was sent without an exception.
            MessageBox.Show("Testovací e-mail byl odeslán.", "Odeslání e-mailu", MessageBoxButton.OK, MessageBoxImage.Asterisk);
        }

        /// <summary>
        /// Provede na základě přepínače Přidat / Detail, uložení / vytvoření nového záznamu.
        /// </summary>
        private void btnSaveOvm_Click(object sender, RoutedEventArgs e)
        {
            // zmenZobrazeni makes tabAdd Visible only in Novy mode, so this choice follows the
            // current mode.
            if (tabAdd.Visibility == Visibility.Visible)
                btnPridatNovy_Click(sender, e);
            else
                btnDetailSave_Click(sender, e);
        }

        /// <summary>
        /// Uloží záznam na detailu.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // Name and code must not be empty, though whitespace-only text such as " " passes. A
            // failed check shows a message and changes nothing.
            try
            {
                // Pokud nejsou údaje validni, oznamuji to uzivateli.
                if (string.IsNullOrEmpty(txtDetailNazev.Text) || string.IsNullOrEmpty(txtDetailKod.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                // plním hodnoty
                _ovmDetail.NazevOVM = txtDetailNazev.Text;
                _ovmDetail.KodOVM = txtDetailKod.Text;
                _ovmDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _ovmDetail.DuvodOd = txtDetailOd.Text;
                _ovmDetail.PlatnostDo = dpDetailDo.SelectedDate;
                _ovmDetail.DuvodDo = txtDetailDo.Text;

                new Syvafen.Core.TraceLog().TraceAction(
                    string.Format("EmployeeID = {0}, Saving OVM {1} {2} {3}",
                                  Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                                  _ovmDetail.IdOVM, _ovmDetail.KodOVM, _ovmDetail.NazevOVM), "ucOvm.Save",
                    Syvafen.Core.enTraceLineType.Data);

                // The record is passed by ref, so Save may replace _ovmDetail; the IdOVM used for
                // the mail settings below is read afterwards.
                new Data.OvmData().Save(ref _ovmDetail);

                // The list is refreshed before the mail settings are saved, so it already shows
                // the saved OVM even if the mail check then fails.
                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                // zapíšu údaje ohledně odchozí pošty
                if (!OdchoziPostaUlozitUdaje(_ovmDetail.IdOVM)) return;


                // "refresh" detailu
                _typZobrazeni = enTypZobrazeni.Prehled;
                // Reached only if the mail settings were saved. If they fail validation, the OVM
                // stays saved and the form stays in Detail mode for correction.
                zmenZobrazeni();
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Validates the five mail fields and stores them for the OVM. It returns false after
        /// showing a message when validation fails, and true after Ulozit.
        /// </summary>
        private bool OdchoziPostaUlozitUdaje(int idOvm)
        {
            bool upozorni = true;
            // Stays 0 when all fields are empty, so an all-empty form is stored with port 0 and no
            // validation.
            short smtpPort = 0;

            // jsou prazdne udaje pro odchozi postu, které se ukládají do tabulky Mail
            // pak pokud jsou vsechny prazdne, tak je ulozim jako prazdne a nebudu kontrolovat
            if (string.IsNullOrEmpty(txtSmtpPort.Text.Trim()) && string.IsNullOrEmpty(txtSmtpServer.Text.Trim()) &&
                string.IsNullOrEmpty(txtOdesilatelEmail.Text.Trim()) && string.IsNullOrEmpty(txtSmtpLogin.Text.Trim()) &&
                string.IsNullOrEmpty(txtSmtpHeslo.Text.Trim())) upozorni = false;


            // With network credentials checked, only port, server and sender are required, because
            // login and password are cleared and disabled in that state.
            if (upozorni)
            {
                // pokud nejsou udaje prazdne, tak se musi do detailu OVM je vyplnit nejaka hodnota 
                if (checkPouzitSitovePovereni.IsChecked.GetValueOrDefault())
                {
                    if (string.IsNullOrEmpty(txtSmtpPort.Text.Trim()) || string.IsNullOrEmpty(txtSmtpServer.Text.Trim()) ||
                        string.IsNullOrEmpty(txtOdesilatelEmail.Text.Trim()))
                    {
                        MessageBox.Show("Některý ze 3 povinných údajů pro odesílání pošty (záložka Další údaje OVM) nemá vyplněnou hodnotu. Údaje pro SMTP server nelze uložit.", "Nastavení odchozí pošty", MessageBoxButton.OK, MessageBoxImage.Exclamation);
                        return false;
                    }
                }
                // This compares against false, so an unset (null) checkbox skips both requirement
                // checks and goes straight to the port check.
                if (checkPouzitSitovePovereni.IsChecked == false)
                {
                    if (string.IsNullOrEmpty(txtSmtpPort.Text.Trim()) || string.IsNullOrEmpty(txtSmtpServer.Text.Trim()) ||
                        string.IsNullOrEmpty(txtOdesilatelEmail.Text.Trim()) || string.IsNullOrEmpty(txtSmtpLogin.Text.Trim()) ||
                        string.IsNullOrEmpty(txtSmtpHeslo.Text.Trim()))
                    {
                        MessageBox.Show("Některý z údajů pro odesílání pošty (záložka Další údaje OVM) nemá vyplněnou hodnotu. Údaje pro SMTP server nelze uložit.", "Nastavení odchozí pošty", MessageBoxButton.OK, MessageBoxImage.Exclamation);
                        return false;
                    }
                }
                // The port must parse as a short: "587" passes, while "70000" (above 32767) and
                // "abc" are rejected.
                if (!short.TryParse(txtSmtpPort.Text.Trim(), out smtpPort))
                {
                    MessageBox.Show("Zadaný port pro SMTP server má nesprávnou hodnotu, údaje pro SMTP server nelze uložit.", "Nastavení odchozí pošty", MessageBoxButton.OK, MessageBoxImage.Exclamation);
                    return false;
                }
            }

            var email = new Syvafen.Core.Business.Mail();
            try
            {
                // idEmail comes from the last OdchoziPostaNaplnUdaje call, or is reset for a new OVM; when it is still
                // Defaults.DefaultInt the record is stored as a new one for this OVM.
                email.idMail = idEmail;
                email.idOVM = idOvm;
                email.Odesilatel = txtOdesilatelEmail.Text.Trim();
                // FONS nemuze mit nenaplnene adresaty
                email.Adresati = new List<string>() { "<prazdny>" };
                email.SmtpServer = txtSmtpServer.Text.Trim();
                email.SmtpPort = smtpPort;
                email.PrihlasovaciJmeno = txtSmtpLogin.Text.Trim();
                email.PrihlasovaciHeslo = txtSmtpHeslo.Text.Trim();
                email.SmtpPouzitSitovePovereni = checkPouzitSitovePovereni.IsChecked.Value;

                // Exceptions from Ulozit leave this method and are shown by the calling save
                // handler's catch block.
                email.Ulozit();
            }
            catch (Exception ex)
            {
                throw ex;
            }

            return true;
        }

        /// <summary>
        /// Obnoví data dataGridu na přehledu se záznamy.
        /// </summary>
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Otevře zobrazení s nastavením pro vložení nového záznamu.
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // Switching to Novy hides the list and detail tabs and selects the add tab.
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        /// <summary>
        /// Přidá nový záznam do databáze.
        /// </summary>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            // Builds a new OVM from the add form, saves it, clears the form, then saves the mail
            // settings for the new id before returning to the list.
            try
            {
                // Pokud nejsou údaje validni, oznamuji to uzivateli.
                if (string.IsNullOrEmpty(txtAddNazev.Text) || string.IsNullOrEmpty(txtAddKod.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }

                OVM ovm = new OVM();
                ovm.NazevOVM = txtAddNazev.Text;
                ovm.KodOVM = txtAddKod.Text;
                ovm.PlatnostOd = dpAddOd.SelectedDate;
                ovm.DuvodOd = txtAddOd.Text;
                ovm.PlatnostDo = dpAddDo.SelectedDate;
                ovm.DuvodDo = txtAddDo.Text;

                new Syvafen.Core.TraceLog().TraceAction(
                    string.Format("EmployeeID = {0}, Inserting OVM {1} {2}",
                                  Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                                  ovm.KodOVM, ovm.NazevOVM), "ucOvm.Insert", Syvafen.Core.enTraceLineType.Data);

                // After the save by ref, ovm supplies the IdOVM that the mail settings are stored
                // under.
                new Data.OvmData().Save(ref ovm);

                // Vyčistím hodnoty ve formuláři pro vložení nového ovm.
                txtAddNazev.Clear();
                // The form is cleared before the mail settings are validated, so a mail-settings
                // failure still leaves the add fields empty.
                txtAddKod.Clear();
                txtAddOd.Clear();
                txtAddDo.Clear();
                dpAddOd.SelectedDate = null;
                dpAddDo.SelectedDate = null;

                obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                // zapíšu údaje ohledně odchozí pošty
                idEmail = Syvafen.Core.Defaults.DefaultInt;
                // Resetting idEmail first makes the settings a new record for this OVM instead of
                // overwriting the mail record loaded for a previously shown detail.
                if (!OdchoziPostaUlozitUdaje(ovm.IdOVM))
                {
                    // The OVM is already saved, so the add tab stays open only so the mail
                    // settings can be corrected.
                    e.Handled = true;
                    return;
                }

                // "refresh" detailu
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();

                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Zobrazí přehled
        /// </summary>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // The list is reloaded as part of switching to the Prehled mode.
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        /// <summary>
        /// Prejde na vytvoření agendového informačního systému
        /// </summary>
        private void btnDetailAisNew_Click(object sender, RoutedEventArgs e)
        {
            // zaznam nove priznany
            Ais ais = new Ais();
            // The new Ais gets only the OVM id and is opened in Novy mode by replacing this
            // control in its parent DockPanel.
            ais.IdOvm = _ovmDetail.IdOVM;

            DockPanel parentDp = this.Parent as DockPanel;
            parentDp.Children.Clear();
            parentDp.Children.Add(new ucAis(enTypZobrazeni.Novy, _ovmDetail, ais, true));
            e.Handled = true;
        }

        /// <summary>
        /// Obnoví data v AuditLog
        /// </summary>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Loads the audit entries stored for the OVM class and the id of the current detail
            // record.
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.OVM, _ovmDetail.IdOVM);
        }

        /// <summary>
        /// Při změně Checkboxu pro zobrazení neplatných záznamů
        /// </summary>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // Reloads with the checkbox's current state; an unset value counts as false.
            obnovDataGrid(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Při změně Checkboxu pro zobrazení neplatných záznamů
        /// </summary>
        private void checkDetailAisPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            obnovAisDataGrid(Convert.ToBoolean(checkDetailAisPlatneZaznamy.IsChecked));
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // Visibility is applied here and not in the constructor, so the mode set there, or
            // restored on Unloaded, takes effect each time the control loads.
            zmenZobrazeni();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Without this, a control unloaded while in a different mode would reload in that mode
            // instead of its initial one.
            _typZobrazeni = _defaultZobrazeni;
        }

        private void txtFormTextChanged(object sender, TextChangedEventArgs e)
        {
            // Text changes mark the form as changed only after naplnDetail has finished filling
            // it.
            if (_prvotniNaplneniFormulare)
            {
                ProbehlaZmena = true;
            }
        }

        /// <summary>
        /// Zneplatní OVM
        /// </summary>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Logs the action, invalidates the current record through OvmData.Disable and returns
            // to the list without asking for confirmation.
            new Syvafen.Core.TraceLog().TraceAction(
                string.Format("EmployeeID = {0}, Disabling OVM {1} {2} {3}",
                              Syvafen.Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.IdZamestnanec,
                              _ovmDetail.IdOVM, _ovmDetail.KodOVM, _ovmDetail.NazevOVM), "ucOvm.Disable",
                Syvafen.Core.enTraceLineType.Data);

            new Data.OvmData().Disable(ref _ovmDetail);

            // nastaví se zobrazeni na přehled
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void checkPouzitSitovePovereni_Changed(object sender, RoutedEventArgs e)
        {
            // Fields are first re-enabled and refilled with the remembered values, so unchecking
            // restores them. Example: login "user" typed, box checked clears it, unchecked shows
            // "user" again.
            txtSmtpLogin.IsEnabled = true;
            txtSmtpHeslo.IsEnabled = true;

            txtSmtpLogin.Text = pomSmtpLogin;
            txtSmtpHeslo.Text = pomSmtpHeslo;

            // pokud je zaskrtnuty checkBox, ze se pouzivaji prihlasovaci udaje ke sfere, neni potreba ukladat ani zobrazovat login a heslo SMTP serveru
            if (checkPouzitSitovePovereni.IsChecked.GetValueOrDefault())
            {
                txtSmtpLogin.Text = string.Empty;
                txtSmtpHeslo.Text = string.Empty;

                txtSmtpLogin.IsEnabled = false;
                txtSmtpHeslo.IsEnabled = false;
            }
        }

        private void TxtSmtpLogin_KeyUp(object sender, KeyEventArgs e)
        {
            // Keeps the trimmed text so the checkbox handler can restore it; leading and trailing
            // spaces are lost on restore.
            pomSmtpLogin = txtSmtpLogin.Text.Trim();
        }

        private void TxtSmtpHeslo_KeyUp(object sender, KeyEventArgs e)
        {
            // Works the same way for the password, feeding the value that
            // checkPouzitSitovePovereni_Changed writes back when network credentials are
            // unchecked.
            pomSmtpHeslo = txtSmtpHeslo.Text.Trim();
        }
    }
}
