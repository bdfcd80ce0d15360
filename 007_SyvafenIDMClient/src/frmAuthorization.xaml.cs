/*
 * Shows a login window where the user signs in either with the current Active Directory account or
 * with a typed login and password, and opens frmMain when sign-in succeeds. On load it builds the
 * IDM SQLConfig, reads the AD user, and shows the version and the server. btnLogin_Click builds an
 * AppSession and copies any VstupniParametr from Instance.ActiveSession into it. It then passes
 * the new session to Instance.CreateSession and opens the main window only if
 * Instance.ActiveSession reports Stav Prihlasen. Pressing Enter runs the same login path.
 */
using System;
using System.Diagnostics;
using System.Reflection;
using System.Windows;
using System.Windows.Input;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.AD;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmAuthorization.xaml
    /// </summary>
    public partial class frmAuthorization : Window
    {
        /// <summary>
        /// Created in Window_Loaded and read by rbActiveDir_Checked and by the domain login branch,
        /// so it must exist before the radio button is checked.
        /// </summary>
        private ActiveDirectoryUser _adUser;
        private SQLConfig _SQLConfig;

        public frmAuthorization()
        {
            InitializeComponent();
        }

        private string _GetWindowTitle()
        {
            // The version comes from the file version resource of the running assembly, which is
            // read from its location on disk.
            FileVersionInfo _fileVersion = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly().Location);
            return "Helios Administrace ver. " + _fileVersion.ProductVersion;
        }

        private void _TryToConnectToDatabase()
        {
            try
            {
                _SQLConfig = new SQLConfig(SQLConfig.enUloziste.IDM);
            }
            catch (Exception ex)
            {
                // The original exception is kept as the inner exception. Window_Loaded does not
                // catch it, so a failure here stops the rest of the load setup.
                throw new DataException("Nepodařilo se navázat spojení s datovým uložištěm IDM.", ex);
            }
        }

        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            _TryToConnectToDatabase();
            // This must run before IsChecked is set below: checking rbActiveDir raises
            // rbActiveDir_Checked, which calls _adUser.DejCelyLogin and would fail on a null
            // _adUser.
            _adUser = new ActiveDirectoryUser();
            lblTitle.Content = _GetWindowTitle();
            rbActiveDir.IsChecked = true;

            // The connection label is left unchanged when the configured server is null or empty.
            if (!string.IsNullOrEmpty(_SQLConfig.Server))
            {
                lblDatabase.Content = "Připojeno k: " + _SQLConfig.Server;
            }
        }

        private void rbActiveDir_Checked(object sender, RoutedEventArgs e)
        {
            txtLogin.Text = _adUser.DejCelyLogin();
            // In domain mode the login is fixed to the AD account and no password is used, so the
            // password box is emptied and disabled.
            txtLogin.IsReadOnly = true;

            txtHeslo.IsEnabled = false;
            txtHeslo.Clear();
        }

        private void rbZamestnanec_Checked(object sender, RoutedEventArgs e)
        {
            txtLogin.IsReadOnly = false;
            txtLogin.Clear();

            txtHeslo.IsEnabled = true;
            txtHeslo.Clear();
        }

        private void btnLogin_Click(object sender, RoutedEventArgs e)
        {
            Cursor = Cursors.Wait;

            // IsChecked is a nullable bool, which is why it is compared with true. If neither
            // button is checked, no login is attempted and only the session check below runs.
            if (rbActiveDir.IsChecked == true)
            {
                try
                {
                    AppSession _session = new AppSession();
                    _session.PrihlasitDomenove(_adUser.Domena, _adUser.Login);

                    // pokud je nastaven vstupní parametr, načti z Aktivní session a vlož do nové session
                    if (Instance.ActiveSession != null && !String.IsNullOrEmpty(Instance.ActiveSession.VstupniParametr))
                    {
                        _session.VstupniParametr = Instance.ActiveSession.VstupniParametr.Trim();
                    }

                    Instance.CreateSession(_session);
                }
                catch (Exception ex)
                {
                    // Errors are shown rather than rethrown, so the session check and the cursor
                    // reset below still run.
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            else if (rbZamestnanec.IsChecked == true)
            {
                try
                {
                    AppSession _session = new AppSession();
                    _session.Prihlasit(txtLogin.Text, txtHeslo.Password);

                    // pokud je nastaven vstupní parametr, načti z Aktivní session a vlož do nové session
                    if (Instance.ActiveSession != null && !String.IsNullOrEmpty(Instance.ActiveSession.VstupniParametr))
                    {
                        _session.VstupniParametr = Instance.ActiveSession.VstupniParametr.Trim();
                    }

                    Instance.CreateSession(_session);
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }

            // This single check decides success for both branches. A failed attempt leaves this
            // window open for another try.
            if (Instance.ActiveSession != null && Instance.ActiveSession.Stav == enStavPrihlaseni.Prihlasen)
            {
                showMainForm();
            }

            Cursor = Cursors.Arrow;
        }

        private void showMainForm()
        {
            frmMain _frmMain = new frmMain();
            _frmMain.Show();
            this.Close();
        }

        private void Window_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Enter)
            {
                // The handler never reads its arguments, so passing null works.
                btnLogin_Click(null, null);
            }
        }

        private void btnStorno_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }
    }
}
