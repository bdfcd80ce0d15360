/*
 * Lists, shows, edits and creates the application records of one Fenix object. It switches between
 * list, detail, add and audit-log tabs according to _typZobrazeni, which zmenZobrazeni reads. The
 * detail path runs through naplnDetail, which fills the form from _aplikaceDetail and _fenixDetail
 * and tests the SQL server so the database combo gets filled. A save runs
 * OveritHodnotyFormularePredUlozenim, which ends with a live database connection test. It then
 * copies the form into the application object and either builds a connection string from the Fenix
 * object or stores the form's own connection values. Administrators are picked in frmFenix2Seznam
 * and returned through callbacks: for an existing application they are saved at once, for a new
 * one only after the application itself is saved.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls.PovoleniUcty;
using Syvafen.IDM.Data;
using Syvafen.KZR.Connector;
using Syvafen.ORS.Connector;
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Threading;

namespace Syvafen.IDM.Client.UserControls
{
    public partial class ucFenix2Aplikace : System.Windows.Controls.UserControl
    {
        /// <summary>
        /// Captured from txtAddNazev in UserControl_Loaded and used by validation to reset the name
        /// and code boxes. Until Loaded runs it is null.
        /// </summary>
        System.Windows.Media.Brush _defaultBorderBrush;
        private static string _nazevTreeNavigationVybranaAplikace = string.Empty;
        /// <summary>
        /// Ids of the subjects picked for a new application. Each subject picked grows the array by
        /// one, and the array is passed back to the picker dialog.
        /// </summary>
        int[] seznamIdAdministratoruNovaAplikace = new int[0];
        /// <summary>
        /// The mode given to the constructor. UserControl_Loaded restores it, so every load of this
        /// control starts again in that mode.
        /// </summary>
        enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// When true, going back or a successful save replaces this control in its parent DockPanel
        /// with the Fenix detail view. When false, the control only switches to its own list tab.
        /// </summary>
        bool _vratitZpetNaDetail;
        /// <summary>
        /// The application being shown or edited. naplnDetail replaces it with the record it fills
        /// from, and the detail save writes back into this same object.
        /// </summary>
        Fenix2Aplikace _aplikaceDetail;
        /// <summary>
        /// The Fenix object that owns the application. Its connection values are the defaults for
        /// the form, and its IdFenix is written onto every saved application.
        /// </summary>
        Fenix2Fenix _fenixDetail;
        int? _strukturaId;
        /// <summary>
        /// The current mode. Handlers change it and then call zmenZobrazeni, which reads it to
        /// choose the visible tabs.
        /// </summary>
        enTypZobrazeni _typZobrazeni;

        /// <summary>
        /// Used to add an application under the given Fenix. The application starts empty and no
        /// detail is filled, so the add form is meant to be reached through the Novy mode.
        /// InitializeComponent must run before any field is used by the handlers.
        /// </summary>
        public ucFenix2Aplikace(enTypZobrazeni typZobrazeni, Fenix2Fenix fenix, bool zpetNaDetail)
        {
            this.InitializeComponent();
            _typZobrazeni    = typZobrazeni;
            _defaultZobrazeni= typZobrazeni;
            _vratitZpetNaDetail = zpetNaDetail;
            _fenixDetail = fenix;
            _aplikaceDetail = new Fenix2Aplikace();
        }

        /// <summary>
        /// Only the application is given: naplnDetail reads the connection fields of its Fenix, so
        /// that Fenix is taken from the application, else found by the application's IdFenix.
        /// </summary>
        public ucFenix2Aplikace(enTypZobrazeni typZobrazeni, Fenix2Aplikace apl, bool zpetNaDetail)
        {
            this.InitializeComponent();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _vratitZpetNaDetail = zpetNaDetail;
            _aplikaceDetail = apl;
            if (apl != null)
            {
                // Find returns the first Fenix with the same IdFenix, or null when none matches.
                _fenixDetail = apl.FenixDetail ?? Fenix2FenixyData.SeznamFenixu(true).Find(f => f.IdFenix == apl.IdFenix);
                naplnDetail(apl);
            }
        }

        /// <summary>
        /// The caller supplies both objects, so no Fenix lookup is done. naplnDetail runs only for
        /// a non-null application, after _fenixDetail is set, because it reads that Fenix's
        /// connection values.
        /// </summary>
        public ucFenix2Aplikace(enTypZobrazeni typZobrazeni, Fenix2Aplikace apl, Fenix2Fenix fenixDetail, bool zpetNaDetail)
        {
            this.InitializeComponent();
            _typZobrazeni = typZobrazeni;
            _defaultZobrazeni = typZobrazeni;
            _vratitZpetNaDetail = zpetNaDetail;
            _fenixDetail = fenixDetail;
            _aplikaceDetail = apl;
            if (apl != null)
                naplnDetail(apl);
        }


        /// <summary>
        /// Convert.ToBoolean turns a null IsChecked into false, so an indeterminate check box
        /// counts as unchecked.
        /// </summary>
        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }


        /// <summary>
        /// zmenZobrazeni in Novy mode shows only the add tab and resets the add form through
        /// VyprazdnitFormularNovyObjekt.
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        /// <summary>
        /// Reloads the audit log for the current application on demand. Selecting the audit tab
        /// does the same.
        /// </summary>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            LoadAuditLog();
        }

        private void dgAplikace_SelectionChanged(object sender, System.Windows.Controls.SelectionChangedEventArgs e)
        {
        }

        /// <summary>
        /// Reloads the list whenever the check box is checked, using the same conversion as the
        /// refresh button.
        /// </summary>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void mnuAplikaciOpravit_Click(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// Picks the detail or the add controls by the detail flag and runs the checks in order:
        /// type combo, name, then an integer timeout. It returns false at the first check that
        /// fails. The last step opens a real connection with the form's server, login, password and
        /// selected database. ukazInfoOk and ukazInfoChyba are only forwarded to that test; both
        /// save handlers pass ukazInfoOk false, so a passing test shows no box but a failing one
        /// still does.
        /// </summary>
        bool OveritHodnotyFormularePredUlozenim(bool detail = false, int idDetailFenix = 0, bool ukazInfoOk = true, bool ukazInfoChyba = true)
        {
            string popisChyb = string.Empty;
            Control ovladaci = new Control();


            // Resets the borders first, so a red border left by an earlier failed attempt does not
            // stay on a box that is now valid.
            txtDetailNazev.BorderBrush = _defaultBorderBrush;
            txtDetailKodAplikace.BorderBrush = _defaultBorderBrush;
            txtAddNazev.BorderBrush = _defaultBorderBrush;
            txtAddKodAplikace.BorderBrush = _defaultBorderBrush;

            // 03.10.2022 u povinných položek musí být nastaveny vedle checkboxu na true
            if (detail)
            {
                if (!CommonUC.OvereniKomboBoxHodnotaRetezec((comboDetailTyp), "Typ", true))
                    return false;
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtDetailNazev, "Název", true))
                    return false;

                if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtDetailTimeout, "Timeout", true, true))
                    return false;

                // A link that is switched on but has neither an application code nor an agenda
                // code is treated as no link. The box is unchecked instead of failing the
                // validation.
                if (checkDetailPripojeniZR.IsChecked.Value &&
                    string.IsNullOrEmpty(txtDetailKodAplikace.Text.Trim()) &&
                    string.IsNullOrEmpty(txtDetailKodAgendy.Text.Trim()))
                    checkDetailPripojeniZR.IsChecked = false;
            }
            else
            {
                if (!CommonUC.OvereniKomboBoxHodnotaRetezec((comboAddTyp), "Typ", true))
                    return false;
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtAddNazev, "Název", true))
                    return false;

                if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtAddTimeout, "Timeout", true, true))
                    return false;

                if (checkAddPripojeniZR.IsChecked.Value &&
                    string.IsNullOrEmpty(txtAddKodAplikace.Text.Trim()) &&
                    string.IsNullOrEmpty(txtAddKodAgendy.Text.Trim()))
                    checkAddPripojeniZR.IsChecked = false;
            }


            if (!string.IsNullOrEmpty(popisChyb))
            {
                System.Windows.MessageBox.Show("Položka " + popisChyb + " je povinná !", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
                if (ovladaci != null)
                {
                    ovladaci.BorderBrush = System.Windows.Media.Brushes.Red;
                    ovladaci.Focus();
                }
                return false;
            }

            int idx;

            idx = 0;
            if (detail)
            {
                if (idDetailFenix > 0)
                    idx = idx == idDetailFenix ? 0 : idx;
            }

            if (!detail)
                ovladaci = txtAddNazev;
            else
                ovladaci = txtDetailNazev;

            if (idx != 0)
            {
                ovladaci.BorderBrush = System.Windows.Media.Brushes.Red;
                System.Windows.MessageBox.Show("Objekt Fenix s tímto názvem už existuje !", "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Hand);
                ovladaci.Focus();
                return false;
            }

            // The database test comes last, so a blank server, login, password or database, or a
            // connection that does not open, rejects the save even when every field check passed.
            bool dbOk;
            if (detail)
                dbOk = TestovatDatabazovePripojeni(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze, ukazInfoOk, ukazInfoChyba);
            else
                dbOk = TestovatDatabazovePripojeni(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo, comboAddDatabaze, ukazInfoOk, ukazInfoChyba);

            if (!dbOk)
                return false;

            return true;
        }

        private void refreshAplikace(bool zobrazitNeplatneZaznamy)
        {
        }

        /// <summary>
        /// Loads the subjects assigned to the current application by its IdFenix and IdAplikace,
        /// passing a null id array. The grid shows the returned collection directly.
        /// _aplikaceDetail must not be null here.
        /// </summary>
        private void refreshAdministratoriAplikace(bool zobrazitNeplatneZaznamy)
        {
            int[] ids = null;
            dgDetailAdminiAplikaci.ItemsSource = Fenix2SubjektAplikaceData.SeznamSubjektuAplikace(_aplikaceDetail.IdFenix, _aplikaceDetail.IdAplikace, ids);
        }

        // overeni připojení k databázi z parametrů
        bool TestovatDatabazovePripojeni(TextBox txtSQLserver, TextBox txtSQLlogin, PasswordBox txtHeslo, System.Windows.Controls.ComboBox komboDatabaze, bool ukazInfoOk = true, bool ukazInfoChyba = true)
        {
            bool testOk = false;
            // The combo only holds strings added in code, so the cast holds. With nothing selected
            // the value is null and the check below stops the test.
            string _databaze = (string)komboDatabaze.SelectedItem;
            if (string.IsNullOrEmpty(txtSQLserver.Text) || string.IsNullOrEmpty(txtSQLlogin.Text) || string.IsNullOrEmpty(txtHeslo.Password) || string.IsNullOrEmpty(_databaze))
            {
                System.Windows.MessageBox.Show("Nejsou zadány všechny hodnoty položek pro připojení k databázi. ", "Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Error);
                return testOk;
            }

            OleDbConnection myConnection = new OleDbConnection("Provider=sqloledb; Connect Timeout=15;" +
                                                               " Data Source=" + txtSQLserver.Text.Trim() + "; " +
                                                               "Initial Catalog=" + _databaze + "; " +
                                                               "User ID=" + txtSQLlogin.Text.Trim() + "; " +
                                                               "Password=" + txtHeslo.Password.Trim());
            // The wait cursor is set back to the arrow in the finally block, so it is reset on
            // both success and failure.
            this.Cursor = System.Windows.Input.Cursors.Wait;
            string chybaConnect = "";
            try
            {
                myConnection.Open();
                testOk = true;
                if (ukazInfoOk)
                    System.Windows.MessageBox.Show("Připojení k databázi bylo úspěšné. " + chybaConnect,
                                                    "Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Information);
                // Both test buttons get their default caption back. The add button may still read
                // "Načíst připojení" from VyprazdnitFormularNovyObjekt.
                btnAddTestPripojeni.Content = "Test připojení";
                btnDetailTestPripojeni.Content = "Test připojení";
            }
            catch (Exception exc)
            {
                // The provider's message is wrapped in brackets for the box. For example, "Login
                // failed" becomes " [Login failed]" after the fixed text.
                chybaConnect = exc.Message;
                if (!string.IsNullOrEmpty(chybaConnect))
                {
                    chybaConnect = " [" + chybaConnect + "]";
                }
                if (ukazInfoChyba)
                    System.Windows.MessageBox.Show("Pokus o připojení k databázi byl neúspěšný. " + chybaConnect,
                                                    "Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Error);
            }
            finally
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                // Close also runs when Open threw; closing a connection that never opened is
                // allowed for OleDbConnection.
                myConnection.Close();
            }
            return testOk;
        }

        // overeni připojení k db serveru z parametrů
        bool TestovatPripojeniDbServeru(TextBox txtSQLserver, TextBox txtSQLlogin, PasswordBox txtHeslo, System.Windows.Controls.ComboBox komboDatabaze, bool ukazInfoOk = true, bool ukazInfoChyba = true)
        {
            bool testOk = false;
            if (string.IsNullOrEmpty(txtSQLserver.Text) || string.IsNullOrEmpty(txtSQLlogin.Text) || string.IsNullOrEmpty(txtHeslo.Password))
            {
                if (ukazInfoChyba)
                    System.Windows.MessageBox.Show("Nejsou zadány všechny hodnoty položek pro připojení k databázovému serveru. ", "Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Error);
                return testOk;
            }

            OleDbConnection myConnection = new OleDbConnection("Provider=sqloledb;" +
                                                               " Connect Timeout=15;" +
                                                               " Data Source=" + txtSQLserver.Text.Trim() + ";" +
                                                               " Initial Catalog=master;" +
                                                               " User ID=" + txtSQLlogin.Text.Trim() + ";" +
                                                               " Password=" + txtHeslo.Password.Trim());
            this.Cursor = System.Windows.Input.Cursors.Wait;
            string chybaConnect = "";
            try
            {
                myConnection.Open();

                OleDbCommand cmd = new OleDbCommand();
                cmd.Connection = myConnection;
                cmd.CommandType = System.Data.CommandType.Text;
                // LOWER makes the exclusion of the four system databases case-insensitive, so a
                // catalog stored as "MSDB" is skipped too.
                cmd.CommandText = "SELECT name FROM master.sys.databases where LOWER(name) NOT in ('master', 'msdb', 'tempdb', 'model')";
                var reader = cmd.ExecuteReader();
                List<string> databaze = new List<string>();
                if (reader.HasRows)
                {
                    while (reader.Read())
                    {
                        // Names are stored in upper case, and every later selection uses ToUpper
                        // as well. A catalog "Fenix" is therefore listed as "FENIX" and matched by
                        // InitialCatalog.ToUpper().
                        komboDatabaze.Items.Add(reader[0].ToString().ToUpper());
                    }
                }

                testOk = true;
                if (ukazInfoOk)
                    System.Windows.MessageBox.Show("Připojení k databázovému serveru bylo úspěšné. " + chybaConnect,
                                                    "Test připojení k db serveru", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Information);
                btnAddTestPripojeni.Content = "Test připojení";
                btnDetailTestPripojeni.Content = "Test připojení";
            }
            catch (Exception exc)
            {
                chybaConnect = exc.Message;
                if (!string.IsNullOrEmpty(chybaConnect))
                    chybaConnect = " [" + chybaConnect + "]";
                if (ukazInfoChyba)
                    System.Windows.MessageBox.Show("Pokus o připojení k db serveru byl neúspěšný. " + chybaConnect,
                                                    "Test připojení k db serveru", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Stop);
            }
            finally
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                myConnection.Close();
            }
            return testOk;
        }

        // připojení k databázi dle obsahu connection stringu
        bool TestPripojeni(string connectionString, out string chyba)  
        {
            bool _ok = false;
            chyba = "";
            if (string.IsNullOrEmpty(connectionString))
                return false;

            OleDbConnection connection = new OleDbConnection(connectionString);
            this.Cursor = System.Windows.Input.Cursors.Wait;
            try
            {
                using (connection)
                {
                    connection.Open();
                    _ok = true;
                }

            }
            catch (Exception exc)
            {
                chyba = exc.Message;
            }
            finally
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                connection.Close();
            }
            // Only the add button's caption is reset, and this happens on both outcomes.
            btnAddTestPripojeni.Content = "Test připojení";
            return _ok;
        }

        /// <summary>
        /// The default border brush is read here, before any validation can turn a box red. The
        /// mode is then reset to the constructor's default and the list is reloaded.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            _defaultBorderBrush = txtAddNazev.BorderBrush;

            _typZobrazeni = _defaultZobrazeni;
            zmenZobrazeni();

            refreshAplikace(false);
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// Opens the selected grid row in the detail tab and does nothing when no row is selected.
        /// The mode is switched before naplnDetail runs, so the detail tab is already visible while
        /// it is filled.
        /// </summary>
        private void AplikaceEditace()
        {
            if (dgAplikace.SelectedItem != null)
            {
                Fenix2Aplikace apl = (Fenix2Aplikace)dgAplikace.SelectedItem;
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnDetail(apl);

                refreshAdministratoriAplikace(false);
            }
        }

        /// <summary>
        /// Povolit/znepovolit pristupne prvky na tabu detail aplikace - pokud je selectedItem zneplatneny objekt, nastavit na false
        /// </summary>
        private void nastavitPristupnostPrvkuDetailu(bool pristupne, Fenix2Fenix selectedItem)
        {
            txtDetailNazev.IsEnabled = pristupne;
            checkDetailPripojeniZR.IsEnabled = pristupne;
            // This box follows the Fenix object's KodAis instead of pristupne: it is enabled for
            // any KodAis of 0 or more.
            txtDetailKodAplikace.IsEnabled = selectedItem.KodAis >= 0;
            txtDetailSQLserver.IsEnabled = pristupne;
            txtDetailSQLlogin.IsEnabled = pristupne;
            txtDetailHeslo.IsEnabled = pristupne;
            comboDetailDatabaze.IsEnabled = pristupne;
            txtDetailTimeout.IsEnabled = pristupne;
            txtDetailNazevAplikace.IsEnabled = pristupne;
            txtDetailPopis.IsEnabled = pristupne;
            btnDetailSave.IsEnabled = pristupne;
            btnDetailTestPripojeni.IsEnabled = pristupne;
            btnDetailZneplatnit.IsEnabled = pristupne;

            // The text is shown only when the controls are disabled and is cleared otherwise.
            lblAplikacePlatnost.Content = pristupne == false ? "Objekt Fenix je zneplatněný." : "";
        }

        /// <summary>
        /// Marking the event handled stops the double-click from being processed further after the
        /// row has opened.
        /// </summary>
        private void OnAplikaceGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            AplikaceEditace();
            e.Handled = true;
        }

        /// <summary>
        /// Replaces the content of the main window's contentMain panel with the permission editor
        /// for the selected subject. The first open window must be frmMain, or the cast throws. The
        /// grid can have rows with none selected, hence the null check.
        /// </summary>
        private void OpravneniEditace()
        {
            if (dgDetailAdminiAplikaci != null && dgDetailAdminiAplikaci.Items.Count > 0)
            {
                Fenix2SubjektAplikace subjektAplikace = (Fenix2SubjektAplikace)dgDetailAdminiAplikaci.SelectedItem;
                if (subjektAplikace != null)
                {
                    var container = ((frmMain)Application.Current.Windows[0]).contentMain;
                    container.Children.Clear();
                    container.Children.Add(new ucFenix2Opravneni(_aplikaceDetail, _fenixDetail, subjektAplikace, false, false));
                }
            }
        }

        private void OnDetailSubjektAplikaceGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            OpravneniEditace();

            e.Handled = true;
        }

        private void btnDetailAdministratoriAplikaceObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshAdministratoriAplikace(false);
        }

        /// <summary>
        /// Removes every selected subject after a confirmation whose default answer is No. In this
        /// method akceOk becomes true as soon as any subject reports AkceOk false, and it then
        /// picks the failure message. For example, with three subjects selected and the second
        /// failing, the flag turns true at the second one and the plural failure text is shown.
        /// </summary>
        private void btnDetailAdministratorOdebrat_Click(object sender, RoutedEventArgs e)
        {
            bool akceOk = false;
            if (dgDetailAdminiAplikaci != null)
                if (dgDetailAdminiAplikaci.SelectedItems.Count > 0)
                {
                    if (System.Windows.MessageBox.Show("Odebrat označené uživatele z této aplikace ?", "Odebrání uživatele", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                    {

                        for (int i = 0; i < dgDetailAdminiAplikaci.SelectedItems.Count; i++)
                        {
                            Fenix2SubjektAplikace subjektAplikace = (Fenix2SubjektAplikace)dgDetailAdminiAplikaci.SelectedItems[i];
                            subjektAplikace.SubjektOdebratZAplikace();
                            if (!akceOk)
                                if (!subjektAplikace.AkceOk)
                                    akceOk = true;
                        }
                        // The word is chosen from the selection count before the refresh, because
                        // the refresh replaces the grid's items and its selection.
                        string _popis = dgDetailAdminiAplikaci.SelectedItems.Count > 1 ? "uživatelů" : "uživatele";
                        refreshAdministratoriAplikace(false);
                        if (akceOk)
                            System.Windows.MessageBox.Show("Odebrání " + _popis + " z aplikace nebylo úspěšné ! ",
                                                           "Odebrání uživatele", MessageBoxButton.OK, MessageBoxImage.Hand);
                        else
                            System.Windows.MessageBox.Show("Odebrání " + _popis + " z aplikace bylo úspěšné.",
                                                           "Odebrání uživatele", MessageBoxButton.OK, MessageBoxImage.Information);

                    }
                }
        }

        /// <summary>
        /// The picker is modal. The handler must be attached before ShowDialog, because the
        /// selection event is raised while the dialog is open and the subjects are added from
        /// inside that callback.
        /// </summary>
        private void btnDetailAdministratorPridat_Click(object sender, RoutedEventArgs e)
        {
            var frmSeznam = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2AdministratoriAplikace, _aplikaceDetail.IdFenix, _aplikaceDetail.IdAplikace, _aplikaceDetail.UzivatelAplikace);
            frmSeznam.UdalostDataVybrana += new UdalostVyberuDat(frmFenix2Skupiny_UdalostDataVybranaProDetail);
            frmSeznam.ShowDialog();

        }

        /// <summary>
        /// The picker returns a List&lt;Fenix2SubjektAplikace&gt;; any other type makes the cast
        /// throw. Each subject is given the application's name and saved at once. The grid is
        /// reloaded only when at least one subject came back.
        /// </summary>
        private void frmFenix2Skupiny_UdalostDataVybranaProDetail(object returnObject)
        {
            List<Fenix2SubjektAplikace> seznamSkupinSubjektu = new List<Fenix2SubjektAplikace>();

            seznamSkupinSubjektu = (List<Fenix2SubjektAplikace>)returnObject;
            // do daného uzlu přidat objekty
            for (int i = 0; i < seznamSkupinSubjektu.Count; i++)
            {
                Fenix2SubjektAplikace subjekt = seznamSkupinSubjektu[i];
                subjekt.NazevAplikace = _aplikaceDetail.Nazev;
                subjekt.SubjektPridatKAplikaci();
            }
            if (seznamSkupinSubjektu.Count > 0)
                refreshAdministratoriAplikace(false);
        }

        /// <summary>
        /// Runs only when an application is loaded and the validation, including the live database
        /// test, passes. The form values are copied into _aplikaceDetail before Ulozit is called
        /// with the Fenix object. On success a box is shown and the view goes back; when akceOk is
        /// false the form stays open and this handler shows nothing.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            Fenix2UsrConnect usrConnect = new Fenix2UsrConnect();

            if (_aplikaceDetail != null)
            {
                if (!OveritHodnotyFormularePredUlozenim(true, _aplikaceDetail.IdFenix, false))
                    return;

                // Unboxing SelectedValue needs an int. The validation checks the type combo first.
                _aplikaceDetail.Typ = (int)comboDetailTyp.SelectedValue;
                _aplikaceDetail.Nazev = txtDetailNazev.Text.Trim();
                _aplikaceDetail.DenyPriority = checkBoxDetailOdepritVyssi.IsChecked.Value ? true : false;
                _aplikaceDetail.IsAllowDoplnekDeny = checkBoxDetailIntervalKPovolit.IsChecked.Value ? true : false;
                _aplikaceDetail.IsUndefinedDeny = checkBoxDetailNenadefinovana.IsChecked.Value ? true : false;
                _aplikaceDetail.IsDenyDoplnekAllow = checkBoxDetailIntervalKOdeprit.IsChecked.Value ? true : false;
                _aplikaceDetail.Popis = txtDetailPopis.Text.Trim();
                // IdFenix is overwritten with the owning Fenix's id. The validation above was
                // called with the application's previous IdFenix.
                _aplikaceDetail.IdFenix = _fenixDetail.IdFenix;
                _aplikaceDetail.DbClient = 0;
                if (_fenixDetail.UseFenixConnect)
                {
                    // The string joins the Fenix object's server values with defaults from
                    // Fenix2UsrConnect and has no trailing semicolon. For example, a name "ABC"
                    // with a timeout of 30 starts with "Application Name=ABC; Connect Timeout=30;
                    // ".
                    _aplikaceDetail.ConnectString = "Application Name=" + _aplikaceDetail.Nazev +
                                                    "; Connect Timeout=" + _fenixDetail.ConnectTimeout.ToString() +
                                                    "; Current Language=" + usrConnect.currentLanguage +
                                                    "; Data Source=" + _fenixDetail.DataSource +
                                                    "; Initial Catalog=" + _fenixDetail.InitialCatalog +
                                                    "; Integrated Security=" + (usrConnect.integratedSecurity ? "True" : "False") +
                                                    "; User ID=" + _fenixDetail.UserId +
                                                    "; Password=" + _fenixDetail.Password;
                    // naplnDetail treats IdConnect greater than 0 as an own connection. With -1
                    // the next load shows the Fenix object's server values.
                    _aplikaceDetail.IdConnect = -1;
                }
                _aplikaceDetail.KodAplikace = txtDetailKodAplikace.Text.Trim();
                _aplikaceDetail.KodAgendy = txtDetailKodAgendy.Text.Trim();
                _aplikaceDetail.Popis = txtDetailPopis.Text.Trim();

                // vlasni connect string
                if (!_fenixDetail.UseFenixConnect)
                {
                    _aplikaceDetail.AplikaceConnect.applicationName = txtDetailNazev.Text.Trim();
                    // int.Parse throws on text that is not a number; the timeout check in
                    // validation runs before this line.
                    _aplikaceDetail.AplikaceConnect.connectTimeout = int.Parse(txtDetailTimeout.Text.Trim());
                    _aplikaceDetail.AplikaceConnect.dataSource = txtDetailSQLserver.Text.Trim();
                    _aplikaceDetail.AplikaceConnect.userId = txtDetailSQLlogin.Text.Trim();
                    _aplikaceDetail.AplikaceConnect.password = txtDetailHeslo.Password.Trim();
                    // SelectedItem cannot be null here, because the validation's database test
                    // returns false when no database is selected.
                    _aplikaceDetail.AplikaceConnect.initialCatalog = comboDetailDatabaze.SelectedItem.ToString().Trim();
                }

                _aplikaceDetail.Ulozit(_fenixDetail);
                if (_aplikaceDetail.akceOk)
                {
                    System.Windows.MessageBox.Show("Aplikace byla uložena.", "Uložení aplikace", MessageBoxButton.OK, MessageBoxImage.Information);
                    VratitNaPredchoziObrazovku();
                    e.Handled = true;
                }
            }
        }

        /// <summary>
        /// The first click, while the combo is empty, tests the server and fills the database list.
        /// Later clicks test a connection to the selected database.
        /// </summary>
        private void btnDetailTestPripojeni_Click(object sender, RoutedEventArgs e)
        {
            if (comboDetailDatabaze.Items.Count == 0)
            {
                TestovatPripojeniDbServeru(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze, true);
            }
            else
                TestovatDatabazovePripojeni(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze);
        }
        private void btnDetailZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            AplikaceZneplatnit(sender);
        }

        /// <summary>
        /// Uses the same rule as VratitNaPredchoziObrazovku. The parent must be a DockPanel, or the
        /// as-cast gives null and Clear throws.
        /// </summary>
        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            if (_vratitZpetNaDetail)
            {
                DockPanel container = Parent as DockPanel;
                container.Children.Clear();
                container.Children.Add(new ucFenix2Fenixy(enTypZobrazeni.Detail, _fenixDetail, false));
            }
            else
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        private void checkDetailDefaultniFenix_Checked(object sender, RoutedEventArgs e)
        {

        }

        private void checkDetailDefaultniFenix_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        private void checkDetailParametryDb_Checked(object sender, RoutedEventArgs e)
        {

        }

        private void checkDetailParametryDb_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// The code boxes are editable only while the link box is checked; a null IsChecked makes
        /// Value throw.
        /// </summary>
        private void checkDetailPripojeniZR_CheckedChanged(object sender, RoutedEventArgs e)
        {
            CheckBox cb = (CheckBox)sender;
            txtDetailKodAplikace.IsEnabled = cb.IsChecked.Value;
            txtDetailKodAgendy.IsEnabled = cb.IsChecked.Value;
        }

        /// <summary>
        /// Acts only on an application that is currently valid and only after a Yes answer. The
        /// list is reloaded whatever the outcome. The view goes back only when the call came from a
        /// Button, as from btnDetailZneplatnit, so callers passing another sender stay on the
        /// current screen.
        /// </summary>
        private void AplikaceZneplatnit(object sender)
        {
            if (_aplikaceDetail != null && _aplikaceDetail.JeAktualnePlatny)
            {
                if (System.Windows.MessageBox.Show("Chcete skutečně zneplatnit aplikaci ?", "Zneplatnění aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    _aplikaceDetail.Zneplatnit(_aplikaceDetail.IdFenix);
                    if (_aplikaceDetail.akceOk)
                    {
                        System.Windows.MessageBox.Show("Aplikace byla zneplatněna.", "Zneplatnění aplikace", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                    refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                    if (sender is System.Windows.Controls.Button)
                        VratitNaPredchoziObrazovku();
                }
            }
        }

        /// <summary>
        /// Loads the audit entries of the AplikaceFenixu class for the current IdAplikace, with a
        /// wait cursor around the synchronous call.
        /// </summary>
        private void LoadAuditLog()
        {
            this.Cursor= System.Windows.Input.Cursors.Wait;
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(enTrida.AplikaceFenixu, _aplikaceDetail.IdAplikace);
            this.Cursor= System.Windows.Input.Cursors.Arrow;
        }

        private void mnuUpravit_Click(object sender, RoutedEventArgs e)
        {
            AplikaceEditace();
        }

        /// <summary>
        /// Fills the detail tab from the given application, which becomes _aplikaceDetail. The
        /// order matters. The server test must run before the database is selected, because it is
        /// what fills the database combo. The type must be selected before the name is set, because
        /// selecting a type overwrites the name box. A null application leaves the form as it is.
        /// </summary>
        private void naplnDetail(Fenix2Aplikace aplikace)
        {
            // Clears a failure text left from an earlier application.
            labelDetailTestPripojeni.Content = "";
            if (aplikace != null)
            {
                _aplikaceDetail = aplikace;
                // The detail combo is given a null type filter, whereas the add form passes the
                // Fenix object's type list.
                comboDetailTyp.ItemsSource = Fenix2JadAplikaceData.SeznamVsechInternichAplikaciFenix2(false, null);
                // A Typ of 0 selects the first entry. Otherwise the entry with the same Typ is
                // selected, and with no match the selection is left unchanged. Setting
                // SelectedIndex fires comboDetailTyp_SelectionChanged, which writes the type's
                // name into the name box.
                for (int i = 0; i < comboDetailTyp.Items.Count; i++)
                {
                    if (_aplikaceDetail.Typ == 0)
                    {
                        comboDetailTyp.SelectedIndex = 0;
                        break;
                    }
                    if (((Fenix2JadAplikace)comboDetailTyp.Items[i]).Typ == _aplikaceDetail.Typ)
                    {
                        comboDetailTyp.SelectedIndex = i;
                        break;
                    }
                }

                // Set after the type selection, so the stored name replaces the one the selection
                // handler wrote.
                txtDetailNazev.Text = _aplikaceDetail.Nazev;
                // IdConnect greater than 0 means the application has its own connection values.
                // Otherwise the Fenix object's values are shown; for example, IdConnect -1 set by
                // a save shows the Fenix server.
                txtDetailSQLserver.Text = _aplikaceDetail.IdConnect > 0 ? _aplikaceDetail.AplikaceConnect.dataSource : _fenixDetail.DataSource;
                txtDetailSQLlogin.Text = _aplikaceDetail.IdConnect > 0 ? _aplikaceDetail.AplikaceConnect.userId : _fenixDetail.UserId;
                // databáze
                if ((_fenixDetail.UseFenixConnect) && (comboDetailDatabaze.Items.Count == 0))
                {
                    // With the Fenix connection in use and an empty combo, the Fenix catalog goes
                    // in first. The server test below then appends the other database names after
                    // it.
                    comboDetailDatabaze.Items.Add(_fenixDetail.InitialCatalog.ToUpper());
                    comboDetailDatabaze.SelectedItem = comboDetailDatabaze.Items[0];
                }
                txtDetailHeslo.Password = _aplikaceDetail.IdConnect > 0 ? _aplikaceDetail.AplikaceConnect.password : _fenixDetail.Password;
                // testování připojení k databázi
                if (!TestovatPripojeniDbServeru(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze, false, true))
                {
                    labelDetailTestPripojeni.Foreground = System.Windows.Media.Brushes.Red;
                    labelDetailTestPripojeni.Content = "nefunkční připojení k serveru";
                }

                // databáze
                if (comboDetailDatabaze.Items.Count > 0)
                    comboDetailDatabaze.SelectedItem = _aplikaceDetail.IdConnect > 0 ? _aplikaceDetail.AplikaceConnect.initialCatalog.ToUpper() : _fenixDetail.InitialCatalog.ToUpper();
                else
                {
                    comboDetailDatabaze.Items.Add(_aplikaceDetail.IdConnect > 0 ? _aplikaceDetail.AplikaceConnect.initialCatalog.ToUpper() : _fenixDetail.InitialCatalog.ToUpper());
                    comboDetailDatabaze.SelectedItem = comboDetailDatabaze.Items[0];
                }



                // The timeout and the application name always come from AplikaceConnect, even when
                // the Fenix connection is used.
                txtDetailTimeout.Text = _aplikaceDetail.AplikaceConnect.connectTimeout.ToString();
                // The database, timeout and application name can be edited only when the Fenix
                // object does not supply the connection.
                if (!_fenixDetail.UseFenixConnect)
                {
                    comboDetailDatabaze.IsEnabled = true;
                    txtDetailTimeout.IsEnabled = true;
                }
                else
                {
                    comboDetailDatabaze.IsEnabled = false;
                    txtDetailTimeout.IsEnabled = false;
                }
                txtDetailNazevAplikace.Text = _aplikaceDetail.AplikaceConnect.applicationName;
                txtDetailNazevAplikace.IsEnabled = txtDetailTimeout.IsEnabled;

                txtDetailKodAplikace.Text = _aplikaceDetail.KodAplikace.Trim();
                txtDetailKodAgendy.Text = _aplikaceDetail.KodAgendy.Trim();
                // The link box is checked when either code is not empty.
                if (string.IsNullOrEmpty(txtDetailKodAplikace.Text) && string.IsNullOrEmpty(txtDetailKodAgendy.Text))
                    checkDetailPripojeniZR.IsChecked = false;
                else
                    checkDetailPripojeniZR.IsChecked = true;
                txtDetailPopis.Text = _aplikaceDetail.Popis;
                checkBoxDetailOdepritVyssi.IsChecked = _aplikaceDetail.DenyPriority ? true : false;
                checkBoxDetailIntervalKPovolit.IsChecked = _aplikaceDetail.IsAllowDoplnekDeny ? true : false;
                checkBoxDetailNenadefinovana.IsChecked = _aplikaceDetail.IsUndefinedDeny ? true : false; ;
                checkBoxDetailIntervalKOdeprit.IsChecked = _aplikaceDetail.IsDenyDoplnekAllow ? true : false;

                // Reloads the administrator grid for the application just loaded.
                refreshAdministratoriAplikace(false);
            }

        }

        private void tabAuditLog_Selected(object sender, RoutedEventArgs e)
        {
            LoadAuditLog();
        }

        /// <summary>
        /// Enter moves focus to the next control and keeps moving until a TextBox or PasswordBox
        /// has focus. Enter therefore steps between input fields and skips buttons and check boxes.
        /// Handled stops the key from being processed further.
        /// </summary>
        private void tabDetailAdd_PreviewKeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {
            if (e.Key == Key.Return)
            {
                if (e.Source is TextBox)
                    (e.Source as TextBox).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                if (e.Source is PasswordBox)
                    (e.Source as PasswordBox).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                UIElement keyboardFocus = Keyboard.FocusedElement as UIElement;
                while (!(keyboardFocus is TextBox || keyboardFocus is PasswordBox))
                {
                    keyboardFocus.MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                    keyboardFocus = Keyboard.FocusedElement as UIElement;
                }
                e.Handled = true;
            }

        }

        /// <summary>
        /// Nastavit defaultní hodnoty pro přístup k objektu Fenix na tabu Detail aplikace - načtené z Fenixu II
        /// </summary>
        private void VyprazdnitFormularNovyObjekt()
        {
            // The type list is built with the type numbers already recorded on the Fenix object;
            // btnAddSave appends each newly saved type to that array.
            comboAddTyp.ItemsSource = Fenix2JadAplikaceData.SeznamVsechInternichAplikaciFenix2(false, _fenixDetail.SeznamTypuAplikaci);
            txtAddNazev.Text = string.Empty;

            Fenix2UsrConnect usrConnect = new Fenix2UsrConnect();
            // Server, login and password are cleared, and the timeout starts from the
            // Fenix2UsrConnect default until the Fenix values replace it below.
            txtAddSQLserver.Text = txtAddSQLlogin.Text = txtAddHeslo.Password = string.Empty;
            txtAddTimeout.Text = usrConnect.connectTimeout.ToString();

            txtAddNazevAplikace.Text = string.Empty;

            // VlastniConnection is true when the Fenix object supplies the connection, and false
            // when there is no Fenix object.
            bool VlastniConnection = _fenixDetail == null ? false : _fenixDetail.UseFenixConnect;
            if (VlastniConnection)
            {
                txtAddSQLserver.Text = _fenixDetail.DataSource;
                txtAddSQLlogin.Text = _fenixDetail.UserId;
                txtAddHeslo.Password = _fenixDetail.Password;
                txtAddTimeout.Text = _fenixDetail.ConnectTimeout.ToString();
                // The server test fills comboAddDatabaze from the Fenix server. On failure the
                // method returns before the later resets, so the enabled states, codes,
                // administrator grid and rule check boxes keep their previous values.
                if (!TestovatPripojeniDbServeru(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo, comboAddDatabaze, false, true))
                {
                    System.Windows.MessageBox.Show("Připojení k serveru se zadanými parametry není funkční ! Novou aplikaci nelze pořídit ! ", "Nefunkční připojení k serveru",
                      MessageBoxButton.OK, MessageBoxImage.Hand);
                    return;
                }
                else
                if (_fenixDetail.UseFenixConnect)
                {
                    if (!string.IsNullOrEmpty(_fenixDetail.InitialCatalog))
                    {
                        // The Fenix catalog is selected from the loaded list, or added as the only
                        // item when the server returned no names.
                        if (comboAddDatabaze.Items.Count > 0)
                            comboAddDatabaze.SelectedItem = _fenixDetail.InitialCatalog.ToUpper();
                        else
                        {
                            comboAddDatabaze.Items.Add(_fenixDetail.InitialCatalog.ToUpper());
                            comboAddDatabaze.SelectedItem = comboAddDatabaze.Items[0];
                        }
                    }
                }
            }
            else
                btnAddTestPripojeni.Content = "Načíst připojení";

            // The connection fields are locked when the Fenix object supplies them and editable
            // otherwise.
            txtAddSQLserver.IsEnabled = txtAddSQLlogin.IsEnabled = txtAddHeslo.IsEnabled = comboAddDatabaze.IsEnabled = !VlastniConnection;
            txtAddTimeout.IsEnabled = txtAddNazevAplikace.IsEnabled = !VlastniConnection;

            txtAddKodAplikace.Text = string.Empty;
            txtAddKodAgendy.Text = string.Empty;
            txtAddPopis.Text = string.Empty;
            checkAddPripojeniZR.IsChecked = false;
            txtAddKodAplikace.IsEnabled = false;
            txtAddKodAgendy.IsEnabled = false;

            // ItemsSource must be null before Items.Clear, because WPF does not allow Items to be
            // changed while an ItemsSource is set. The columns are rebuilt by the picker callback.
            dgAddAdminiAplikaci.Columns.Clear();
            dgAddAdminiAplikaci.ItemsSource = null;
            dgAddAdminiAplikaci.Items.Clear();

            // Default rule flags for a new application: the first three are on and the last is
            // off.
            checkBoxAddOdepritVyssi.IsChecked = true;
            checkBoxAddIntervalKPovolit.IsChecked = true;
            checkBoxAddNenadefinovana.IsChecked = true;
            checkBoxAddIntervalKOdeprit.IsChecked = false;
        }

        private void btnAddAplikaceObnovit_Click(object sender, RoutedEventArgs e)
        {
        }

        private void btnAddAplikaceOdebrat_Click(object sender, RoutedEventArgs e)
        {

        }

        private void btnAddAdministratorPridat_Click(object sender, RoutedEventArgs e)
        {
            // Passes the ids collected so far for this new application.
            var frmSeznam = new frmFenix2Seznam(frmFenix2Seznam.enSeznam.Fenix2AdministratoriAplikace, seznamIdAdministratoruNovaAplikace);
            frmSeznam.UdalostDataVybrana += new UdalostVyberuDat(frmFenix2Skupiny_UdalostDataVybranaNovaAplikace);
            frmSeznam.ShowDialog();
        }

        /// <summary>
        /// Rebuilds the columns on every pick, then appends the returned subjects straight to Items
        /// and adds each id to the array. For example, two earlier ids and three new subjects give
        /// an array of length 5. The subjects are only saved to the database after the application
        /// itself is saved.
        /// </summary>
        void frmFenix2Skupiny_UdalostDataVybranaNovaAplikace(object returnObject)
        {
            List<Fenix2SubjektAplikace> seznamSkupinSubjektu = new List<Fenix2SubjektAplikace>();

            seznamSkupinSubjektu = (List<Fenix2SubjektAplikace>)returnObject;
            dgAddAdminiAplikaci.Columns.Clear();

            DataGridTextColumn clnNazev = new DataGridTextColumn { Header = "Název", Binding = new System.Windows.Data.Binding("Nazev") };
            clnNazev.Width = 300;
            clnNazev.CanUserSort = false;
            // On a DataGrid column SortDirection only draws the header arrow; it does not sort the
            // rows.
            clnNazev.SortDirection = System.ComponentModel.ListSortDirection.Ascending;
            dgAddAdminiAplikaci.Columns.Add(clnNazev);

            DataGridTextColumn clnPopis = new DataGridTextColumn { Header = "Poznámka", Binding = new System.Windows.Data.Binding("Poznamka") };
            clnPopis.CanUserSort = false;
            dgAddAdminiAplikaci.Columns.Add(clnPopis);

            DataGridTextColumn clnTyp = new DataGridTextColumn { Header = "Typ", Binding = new System.Windows.Data.Binding("NazevTypuSubjektu"), MinWidth = 80 };
            clnPopis.CanUserSort = false;
            dgAddAdminiAplikaci.Columns.Add(clnTyp);

            DataGridCheckBoxColumn clnIsAdmin = new DataGridCheckBoxColumn { Header = "administrátor", Binding = new System.Windows.Data.Binding("JeAdmin"), MinWidth = 170 };
            clnPopis.CanUserSort = false;
            dgAddAdminiAplikaci.Columns.Add(clnIsAdmin);

            foreach (var subj in seznamSkupinSubjektu)
            {
                dgAddAdminiAplikaci.Items.Add(subj);
                Array.Resize(ref seznamIdAdministratoruNovaAplikace, seznamIdAdministratoruNovaAplikace.Length + 1);
                seznamIdAdministratoruNovaAplikace[seznamIdAdministratoruNovaAplikace.Length - 1] = subj.Id;
            }
        }

        /// <summary>
        /// Validates, builds a new application from the add form and saves it with
        /// UlozitNovyZaznam. On success it records the type on the Fenix object, goes back, and
        /// then assigns the listed administrators to the new IdAplikace. This method keeps running
        /// after the navigation, and the form is reset whether the save succeeded or not.
        /// </summary>
        private void btnAddSave_Click(object sender, RoutedEventArgs e)
        {
            if (!OveritHodnotyFormularePredUlozenim(false, 0, false))
                return;
            Fenix2Aplikace aplikaceAdd = new Fenix2Aplikace();
            Fenix2UsrConnect usrConnect = new Fenix2UsrConnect();

            aplikaceAdd.Typ = (int)comboAddTyp.SelectedValue;
            aplikaceAdd.Nazev = txtAddNazev.Text.Trim();
            aplikaceAdd.DenyPriority = checkBoxAddOdepritVyssi.IsChecked.Value ? true : false;
            aplikaceAdd.IsAllowDoplnekDeny = checkBoxAddIntervalKPovolit.IsChecked.Value ? true : false;
            aplikaceAdd.IsUndefinedDeny = checkBoxAddNenadefinovana.IsChecked.Value ? true : false;
            aplikaceAdd.IsDenyDoplnekAllow = checkBoxAddIntervalKOdeprit.IsChecked.Value ? true : false;

            aplikaceAdd.Popis = txtAddPopis.Text.Trim();
            aplikaceAdd.IdFenix = _fenixDetail.IdFenix;
            aplikaceAdd.DbClient = 0;
            // The same connection rules as the detail save apply. The Fenix object's values give a
            // built string and IdConnect -1; otherwise the form's values go into AplikaceConnect.
            if (_fenixDetail.UseFenixConnect)
            {
                aplikaceAdd.ConnectString = "Application Name=" + aplikaceAdd.Nazev +
                                                "; Connect Timeout=" + _fenixDetail.ConnectTimeout.ToString() +
                                                "; Current Language=" + usrConnect.currentLanguage +
                                                "; Data Source=" + _fenixDetail.DataSource +
                                                "; Initial Catalog=" + _fenixDetail.InitialCatalog +
                                                "; Integrated Security=" + (usrConnect.integratedSecurity ? "True" : "False") +
                                                "; User ID=" + _fenixDetail.UserId +
                                                "; Password=" + _fenixDetail.Password;
                aplikaceAdd.IdConnect = -1;
            }
            aplikaceAdd.KodAplikace = txtAddKodAplikace.Text.Trim();
            aplikaceAdd.KodAgendy = txtAddKodAgendy.Text.Trim();
            aplikaceAdd.Popis = txtAddPopis.Text.Trim();

            // vlastni connect string
            if (!_fenixDetail.UseFenixConnect)
            {
                aplikaceAdd.AplikaceConnect.applicationName = txtAddNazev.Text.Trim();
                aplikaceAdd.AplikaceConnect.connectTimeout = int.Parse(txtAddTimeout.Text.Trim());
                aplikaceAdd.AplikaceConnect.dataSource = txtAddSQLserver.Text.Trim();
                aplikaceAdd.AplikaceConnect.userId = txtAddSQLlogin.Text.Trim();
                aplikaceAdd.AplikaceConnect.password = txtAddHeslo.Password.Trim();
                aplikaceAdd.AplikaceConnect.initialCatalog = comboAddDatabaze.SelectedItem.ToString().Trim();
                // The own connection also records the Fenix id here, which the detail save does
                // not set.
                aplikaceAdd.AplikaceConnect.idFenix = _fenixDetail.IdFenix;
            }


            aplikaceAdd.UlozitNovyZaznam(_fenixDetail);
            if (aplikaceAdd.akceOk)
            {
                System.Windows.MessageBox.Show("Nová aplikace byla úspěšně uložena.", "Uložení aplikace", MessageBoxButton.OK, MessageBoxImage.Information);
                // pridat typ do pole typů již pořízených aplikací
                if (_fenixDetail.SeznamTypuAplikaci == null || _fenixDetail.SeznamTypuAplikaci.Length == 0)
                {
                    _fenixDetail.SeznamTypuAplikaci = new int[1];
                    _fenixDetail.SeznamTypuAplikaci[0] = aplikaceAdd.Typ;
                }
                else
                {
                    int[] seznamTypu = _fenixDetail.SeznamTypuAplikaci;
                    Array.Resize(ref seznamTypu, seznamTypu.Length + 1);
                    seznamTypu[seznamTypu.Length - 1] = aplikaceAdd.Typ;
                    _fenixDetail.SeznamTypuAplikaci = seznamTypu;
                }
                VratitNaPredchoziObrazovku();
                e.Handled = true;
            }

            if (aplikaceAdd.akceOk)
            {
                // přidat administrátory
                if (dgAddAdminiAplikaci != null)
                    if (dgAddAdminiAplikaci.Items.Count > 0)
                    {
                        for (int i = 0; i < dgAddAdminiAplikaci.Items.Count; i++)
                        {
                            Fenix2SubjektAplikace subjektAplikace = (Fenix2SubjektAplikace)dgAddAdminiAplikaci.Items[i];
                            // IdAplikace is read after UlozitNovyZaznam, so each subject is linked
                            // to the saved record's id.
                            subjektAplikace.IdAplikace = aplikaceAdd.IdAplikace;
                            subjektAplikace.SubjektPridatKAplikaci();
                        }
                    }
            }

            // Resets the add form; this runs the server test again when the Fenix object supplies
            // the connection.
            VyprazdnitFormularNovyObjekt();
        }

        /// <summary>
        /// With an empty database combo, the server, login and password are first overwritten from
        /// the FENIX_II configuration, and then the server is tested, which fills the database
        /// list. Otherwise the selected database is tested with the current values.
        /// </summary>
        private void btnAddTestPripojeni_Click(object sender, RoutedEventArgs e)
        {
            if (comboAddDatabaze.Items.Count == 0)
            {
                //nacist atributy database serveru
                NacistParametryPripojeniDbServeruFenixII();

                TestovatPripojeniDbServeru(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo, comboAddDatabaze, true);
            }
            else
                TestovatDatabazovePripojeni(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo, comboAddDatabaze, true);
        }

        /// <summary>
        /// Fills the add form's server, login and password from the FENIX_II data connector. The
        /// server comes from its command's connection, the login from its database settings, and
        /// the password is parsed out of the connection string by GetDatabaseParameters.
        /// </summary>
        private void NacistParametryPripojeniDbServeruFenixII()
        {
            // načíst database connectionstring z konfigurace
            string password;

            // GetInstance also updates the DataConnector's SQL parameters.
            Syvafen.Core.Data.DataConnector dconn = Syvafen.Core.Data.DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.FENIX_II);  //aktualizuje DataConnector parametry pro SQL připojení
            OleDbCommand cmd = dconn.GetNewCommand();
            GetDatabaseParameters(cmd.Connection.ConnectionString, out password);

            txtAddSQLserver.Text = cmd.Connection.DataSource;
            txtAddSQLlogin.Text = dconn.Database.DBUser;
            txtAddHeslo.Password = password;
        }

        /// <summary>
        /// When _vratitZpetNaDetail is true, the parent must be a DockPanel, and it gets a fresh
        /// Fenix detail view for _fenixDetail. Otherwise only the tabs switch to the list.
        /// </summary>
        private void VratitNaPredchoziObrazovku()
        {
            if (_vratitZpetNaDetail)
            {
                DockPanel container = Parent as DockPanel;
                container.Children.Clear();
                container.Children.Add(new ucFenix2Fenixy(enTypZobrazeni.Detail,_fenixDetail, false));
            }
            else
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        private void btnAddZpet_Click(object sender, RoutedEventArgs e)
        {
            VratitNaPredchoziObrazovku();
        }

        private void checkAddDefaultniFenix_Checked(object sender, RoutedEventArgs e)
        {

        }

        private void checkAddDefaultniFenix_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        private void checkAddParametryDb_Checked(object sender, RoutedEventArgs e)
        {

        }

        private void checkAddParametryDb_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        private void checkAddPripojeniZR_CheckedChanged(object sender, RoutedEventArgs e)
        {
            CheckBox cb = (CheckBox)sender;
            // Both code boxes follow the link box; a null IsChecked makes Value throw.
            txtAddKodAplikace.IsEnabled = txtAddKodAgendy.IsEnabled = cb.IsChecked.Value;
        }
        private void tabAddAdd_PreviewKeyUp(object sender, System.Windows.Input.KeyEventArgs e)
        {

        }

        /// <summary>
        /// Shows the tab set for the current mode. In Prehled mode with _strukturaId set, the
        /// control replaces itself in its parent DockPanel with a new list-mode instance. Novy
        /// shows only the add tab and resets its form. Detail shows the detail and audit tabs.
        /// Plain Prehled shows the list and reloads it.
        /// </summary>
        private void zmenZobrazeni()
        {
            if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
            {
                DockPanel container = Parent as DockPanel;
                container.Children.Clear();
                container.Children.Add(new ucFenix2Aplikace(enTypZobrazeni.Prehled, null, null, false));
            }
            else if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                Fenix2UsrConnect usrConnect = new Fenix2UsrConnect();


                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility= Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                // Focus is queued at Input priority so it runs after the tab switch has been
                // processed; a control in a tab that is not yet shown cannot take focus.
                this.Dispatcher.BeginInvoke(DispatcherPriority.Input, (ThreadStart)(() =>
                {
                    txtAddNazev.Focus();
                }));
                VyprazdnitFormularNovyObjekt();
            }
            else
            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;

                this.Dispatcher.BeginInvoke(DispatcherPriority.Input, (ThreadStart)(() =>
                {
                    txtDetailNazev.Focus();
                }));


            }
            else
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {

                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;
                // The list is reloaded before its tab is selected, using the current state of the
                // check box.
                refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// The lazy pattern takes everything from "password=" up to the first semicolon, ignoring
        /// case. Splitting on '=' and ';' then keeps the second part. For example, "Data
        /// Source=s;Password=abc;User ID=u" matches "Password=abc;", splits into "Password", "abc"
        /// and an empty string, and gives "abc". When no semicolon follows the value there is no
        /// match and the result stays empty.
        /// </summary>
        public static void GetDatabaseParameters(string connectionString, out string password)
        {
            password = string.Empty;
            var regex = new System.Text.RegularExpressions.Regex("password=(.*?);", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            var match = regex.Match(connectionString);
            if (match.Success)
            {
                string[] vals = match.Groups[0].Value.Split(new char[] { '=', ';' });
                if (vals.Length > 1)
                    password = vals[1];
                else
                    password = string.Empty;
            }
        }
        /// <summary>
        /// Choosing a type replaces the name box with that type's name, which is why naplnDetail
        /// sets the stored name after selecting the type.
        /// </summary>
        private void comboDetailTyp_SelectionChanged(object sender, System.Windows.Controls.SelectionChangedEventArgs e)
        {
            ComboBox combo = (ComboBox)sender;
            if (combo.SelectedItem != null)
                txtDetailNazev.Text = ((Fenix2JadAplikace)combo.SelectedItem).Nazev;
        }
        /// <summary>
        /// As on the detail tab, choosing a type overwrites whatever name was typed in the add
        /// form.
        /// </summary>
        private void comboAddTyp_SelectionChanged(object sender, System.Windows.Controls.SelectionChangedEventArgs e)
        {
            ComboBox combo = (ComboBox)sender;
            if (combo.SelectedItem != null)
                txtAddNazev.Text = ((Fenix2JadAplikace)combo.SelectedItem).Nazev;
        }

        /// <summary>
        /// Opens the permission editor for the selected administrator, the same as a double-click
        /// on the row.
        /// </summary>
        private void MenuItemOpravneni_Click(object sender, RoutedEventArgs e)
        {
            OpravneniEditace();
        }
    }
}
