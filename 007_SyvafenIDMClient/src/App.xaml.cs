/*
 * Starts the WPF client. It logs the start and seeds the shared connection string from the stored
 * SQL configuration. It then chooses between an automatic login and the authorization window. When
 * command-line arguments are given and a quiet-connection session exists, the DSN, database
 * credentials and Fenix user credentials are read from it. The connection is written into a
 * per-user copy of the config file, and AppSession.Prihlasit runs before frmMain is shown. Missing
 * input or a failed login offers the login dialog or ends the process with exit code 1 or 3, and
 * the per-user copy is deleted again on exit.
 */
using System;
using System.Windows;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Interop;
using System.IO;

using Syvafen.Core.TraceAction;
using Syvafen.Core.License;
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.Starter;
using static Syvafen.Fenix.SpolecneKlient.SpojeniDb;
using System.Collections.ObjectModel;
using Syvafen.KZR.Business;
using Syvafen.KZR.Data;
using System.Data.OleDb;
using System.Windows.Threading;
using Syvafen.Core;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for App.xaml
    /// </summary>
    public partial class App : Application
    {
        #region Constants
        /// <summary>
        /// Konf. soubor, který se jako kopie dá do složky aktuálního uživatele a hodnotami ODBC se nastaví připojení k db Fenix
        /// </summary>
        private const string ApplicationConfigFileName = "Syvafen.Core.dll.config";
        #endregion

        #region Methods
		/// <summary>
        /// Handles application startup
        /// </summary>
        /// <param name="e"></param>
        protected override void OnStartup(System.Windows.StartupEventArgs e)
        {
            // Ends up true only when the quiet-connection data gives a database name or an Oracle
            // provider, plus both Fenix credentials; it selects the automatic login over
            // frmAuthorization.xaml.
            bool spustitPrihlaseni = false;
            String fenixUser = String.Empty;
            String fenixUserPassword = String.Empty;
            bool jeOracle = false;
            // Collects the DSN and the credentials from the quiet-connection data for
            // ZapsatPřipojeníDbFenixDoConfigSouboru; it stays empty when no such data is read.
            ConnectionInfo result = new ConnectionInfo();
            OdbcSettingsReader dsnSettings = new OdbcSettingsReader();

            // write a line in a log
            TraceLog tl = new TraceLog();
            tl.TraceAction("Client application starting.", "StartUp", enTraceLineType.Information);

            // Settings read from database storage; an empty Database skips seeding, MSSQL and
            // Oracle pick the matching OLE DB provider, and any other type sets nothing.
            SQLConfig cfg = new SQLConfig(SQLConfig.enUloziste.Databaze);
            if (cfg.Database != "")
            {
                String t = cfg.GetConnectStringFile2DB();
                if (cfg.TypDatabaze == enDatabaze.MSSQL)
                    ConnectionKeeper.SetConnStringIfEmpty(t, ESupportedProviders.MSSQL_OLEDB);
                if (cfg.TypDatabaze == enDatabaze.Oracle)
                    ConnectionKeeper.SetConnStringIfEmpty(t, ESupportedProviders.Oracle_Ora_OLEDB);
            }

            // Forces software rendering for every window of the process instead of hardware
            // acceleration.
            RenderOptions.ProcessRenderMode = RenderMode.SoftwareOnly;
           
            // Registered before frmMain is created, so later unhandled UI-thread exceptions reach
            // Current_DispatcherUnhandledException instead of ending the process.
            this.DispatcherUnhandledException += new DispatcherUnhandledExceptionEventHandler(Current_DispatcherUnhandledException);

            // load current license key
            LicenseHolder.RefreshLicenseKey();

            // create a session
            AppSession s = new AppSession();

            // argument setting
            if (e.Args.Length != 0)
            {
                for (int i = 0; i < e.Args.Length; i++)
                {
                    // Each argument is appended with a trailing space, e.g. arguments a and b give
                    // "a b "; the value is trimmed only after a successful login.
                    s.VstupniParametr = s.VstupniParametr + e.Args[i] + " ";
                }
                Instance.CreateSession(s);

                // Only the first one or two arguments are passed on, e.g. x y z passes just x and
                // y.
                CommandLine.SetProcessArguments(new ReadOnlyCollection<string>(e.Args.Length > 1 ? new string[] { e.Args[0], e.Args[1] } : new string[] { e.Args[0] }));

                // Without a quiet session, spustitPrihlaseni stays false and the authorization
                // window opens.
                if (QuietConnectionArguments.SessionExists())
                {
                    string qString = QuietConnectionArguments.ReadCurrentSessionData();

                    QuietConnectionArguments qArgs = new QuietConnectionArguments();
                    qArgs.Parse(qString);

                    // na základě ODBC DSN zjistit informaci o databanci a instanci serveru
                    dsnSettings.ReadSettings(qArgs.OdbcDataSource);
                    // Oracle is detected by a case-insensitive search for "oracle" in the provider
                    // text; for Oracle a missing database name is accepted, because the schema is
                    // taken from the database login instead.
                    jeOracle = dsnSettings.Provider.ToString().ToLower().IndexOf("oracle") >= 0;

                    if (String.IsNullOrEmpty(dsnSettings.DatabaseName) && !jeOracle)
                    {
                        // Any answer but Yes ends the process with exit code 1; No is the default
                        // button.
                        if (MessageBox.Show("ODBC Datavý zdroj " + qArgs.OdbcDataSource + " nebyl nalezen (Platform Target = " + this.MyAppPlatform() + ")." + Environment.NewLine + Environment.NewLine +
                                            "Uživatele Fenix nelze automaticky přihlásit do úlohy Helios Administrace." + Environment.NewLine + Environment.NewLine + "Chcete zobrazit přihlašovací dialog ?",
                                            "Přihlášení",
                                            MessageBoxButton.YesNo,
                                            MessageBoxImage.Stop, MessageBoxResult.No) != System.Windows.MessageBoxResult.Yes)
                        {
                            Environment.Exit(1);
                        }
                        else
                        {
                            spustitPrihlaseni = false;
                        }
                    }
    
                    // v objektu pro přihlášení naplnit hodnoty, které musí být načteny ze spouštěče, který je nutné spustit před aplikací
					result.DSN = qArgs.OdbcDataSource;
                    result.DbLogin = qArgs.DatabaseLogin;
                    result.DbLoginPWD = qArgs.DatabaseLoginPassword;
                    // The Fenix credentials are also kept in locals, because they are passed to
                    // Prihlasit and shown in the failure message.
                    result.FxUzivatel = fenixUser = qArgs.UserName;
                    result.FxUzivPWD = fenixUserPassword = qArgs.UserPassword;
                    // pokud bylo načteno vše, nastavit příznak
                    spustitPrihlaseni = !String.IsNullOrEmpty(dsnSettings.DatabaseName) || jeOracle;

                    // Checked after the DSN test, so an empty user name or password always leads
                    // to the dialog or exit code 1, even when the DSN was found.
                    if (String.IsNullOrEmpty(fenixUser) || String.IsNullOrEmpty(fenixUserPassword))
                    {
                        if (MessageBox.Show("Parametry pro přihlášení uživatele Fenix předané ze spouštěče nejsou dostatečné." + Environment.NewLine + Environment.NewLine +
                                            "Uživatele Fenix nelze automaticky přihlásit do úlohy Helios Administrace." + Environment.NewLine + Environment.NewLine + "Chcete zobrazit přihlašovací dialog ?",
                                            "Přihlášení",
                                            MessageBoxButton.YesNo,
                                            MessageBoxImage.Stop, MessageBoxResult.No) != System.Windows.MessageBoxResult.Yes)
                        {
                            Environment.Exit(1);
                        }
                        else
                        {
                            spustitPrihlaseni = false;
                        }
                    }
                }
            }

            if (spustitPrihlaseni)
            {
                // The per-user config copy is written before the login attempt below; its bool
                // result is not checked here.
                ZapsatPřipojeníDbFenixDoConfigSouboru(dsnSettings, result, jeOracle);
            }

            if (!spustitPrihlaseni)
                StartupUri = new Uri("frmAuthorization.xaml", UriKind.Relative);
            else
            {
                frmMain mf;

                // The wait cursor is reset to the arrow on both the failure path and the success
                // path.
                Mouse.OverrideCursor = Cursors.Wait;

                // ok pokus o přihlášení
                try
                {
                    s.Prihlasit(fenixUser, fenixUserPassword);
                    // Takes the input parameter from the session registered earlier with the raw
                    // arguments and trims it, so the trailing space from the join is gone before
                    // the session is replaced.
                    if (Instance.ActiveSession != null)
                    {
                        if (!String.IsNullOrEmpty(Instance.ActiveSession.VstupniParametr))
                            s.VstupniParametr = Instance.ActiveSession.VstupniParametr.Trim();
                    }

                    // update session
                    Instance.CreateSession(s);
                }
                catch (Exception ex)
                {
                    Mouse.OverrideCursor = Cursors.Arrow;

                    if (MessageBox.Show("Uživatele Fenix '" + fenixUser + "' nelze automaticky přihlásit do úlohy Helios Administrace." + Environment.NewLine + Environment.NewLine +
                                        "Možné příčiny: uživatel Fenix nebyl dosud pořízen jako zaměstnanec, nebo zaměstnanec se zadaným přihlašovacím jménem a heslem v systému neexistuje a nebo již není nadále platný." + Environment.NewLine +
                                        Environment.NewLine + "Chcete zobrazit přihlašovací dialog ?",
                                        "Přihlášení",
                                        MessageBoxButton.YesNo,
                                        MessageBoxImage.Stop, MessageBoxResult.No) != System.Windows.MessageBoxResult.Yes)
                    {
                        Mouse.OverrideCursor = Cursors.Arrow;
                        // Exit code 3 marks a failed automatic login, as opposed to 1 for
                        // insufficient launcher data.
                        Environment.Exit(3);
                    }
                    else
                    {
                        // Returns before frmMain is shown and before base.OnStartup is called.
                        StartupUri = new Uri("frmAuthorization.xaml", UriKind.Relative);
                        // Nepokračuje se dál, protože v nastavení sesny není jasno, uživatel nemá práva a nelze spustit standardně
                        return;
                    }
                }

                // frmMain is shown only when the session reports Prihlasen; otherwise no window is
                // opened here and StartupUri stays unset.
                if (Instance.ActiveSession != null && Instance.ActiveSession.Stav == enStavPrihlaseni.Prihlasen)
                {
                    mf = new frmMain();
                    mf.Show();
                }

                Mouse.OverrideCursor = Cursors.Arrow;
            }

            base.OnStartup(e);
        }
        /// <summary>
        /// Copies the SQLConfig file into the user profile and saves the launcher's server,
        /// database and login into a new SQLConfig. It returns false after a message when an
        /// argument is null or when copying or saving throws, and true otherwise. For Oracle the
        /// Database field takes the database login; for MSSQL it takes the DSN's database name.
        /// E.g. an Oracle login X is stored as both Database and Login.
        /// </summary>
        private bool ZapsatPřipojeníDbFenixDoConfigSouboru(OdbcSettingsReader dsnSettings, ConnectionInfo result, bool jeOracle)
        {
            bool vse = true;
            String fileName = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\\" + ApplicationConfigFileName;

            if (dsnSettings == null || result == null)
            {
                MessageBox.Show("Objekt údajů nemá hodnoty.", "Uložení údajů k db Fenix do konf. souboru", MessageBoxButton.OK, MessageBoxImage.Stop);
                return false;
            }

            // Clears a copy left behind by an earlier run before the fresh copy is made.
            DeleteUserConfigFile();
            try
            {
                // The source path comes from a separate SQLConfig instance; overwrite is true, so
                // an existing target is replaced.
                System.IO.File.Copy(new SQLConfig(SQLConfig.enUloziste.Databaze).ConfigFileName, fileName, true);
            }
            catch (Exception ex)
            {
                MessageBox.Show("Chyba: " + ex.Message, "Problém při vytvoření kopie konfig. souboru ve složce aktuálního uživatele.", MessageBoxButton.OK, MessageBoxImage.Stop);
                return false;
            }
            try
            {
                // Do  konfig. souboru nahraji nové param. připojení k serveru pro konkrétního uživatele
                SQLConfig cfg = new SQLConfig(SQLConfig.enUloziste.Databaze)
                {
                    TypDatabaze = jeOracle ? enDatabaze.Oracle : enDatabaze.MSSQL,
                    Server = jeOracle ? dsnSettings.Server : dsnSettings.Server,
                    Database = jeOracle ? result.DbLogin /* schema */ : dsnSettings.DatabaseName,
                    Login = result.DbLogin,
                    Password = result.DbLoginPWD
                };
                // Any exception while building or saving the settings is shown, and the method
                // then returns false.
                cfg.Ulozit();
            }
            catch (Exception ex)
            {
                MessageBox.Show("Chyba: " + ex.Message, "Uložení údajů db Fenix do konf. souboru", MessageBoxButton.OK, MessageBoxImage.Stop);
                return false;
            }

            return vse;
        }
        /// <summary>
        /// Deletes the per-user copy in the user profile folder. Every exception is swallowed, and
        /// File.Delete does not throw for a missing file, so it can run before each copy and on
        /// every exit.
        /// </summary>
        private void DeleteUserConfigFile()
        {
            // Po ukončení aplikace se zruší konfigurace, vznikne nový soubor, který se bude načítat při dalším startu aplikace z BIN složky aplikace
            String fileName = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) + "\\" + ApplicationConfigFileName;

            try
            {
                System.IO.File.Delete(fileName);
            }
            catch (Exception ex)
            {
            }
        }
        /// <summary>
        /// Handles application exit
        /// </summary>
        /// <param name="e"></param>
        protected override void OnExit(ExitEventArgs e)
        {
            TraceLog tl = new TraceLog();
            tl.TraceAction("Client application exiting.", "StartUp", enTraceLineType.Information);
            // Runs on shutdown, including Application.Current.Shutdown from frmMain, so the copy
            // written during startup does not outlive the session.
            this.DeleteUserConfigFile();

            base.OnExit(e);
        }
        /// <summary>
        /// Handles unhandled exceptions in the application
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void Current_DispatcherUnhandledException(object sender, DispatcherUnhandledExceptionEventArgs e)
        {
            // Shows the exception in a details box and marks it handled, so the application keeps
            // running. An example is the FileNotFoundException thrown by frmMain's help button.
            msgBoxWithDetails.ShowError(e.Exception, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            e.Handled = true;
        }

        /// <summary>
        /// Reports the bitness of the running process, since IntPtr.Size is 8 in a 64-bit process.
        /// The DSN-not-found message shows it because 32-bit and 64-bit processes see different
        /// ODBC data source lists.
        /// </summary>
        private string MyAppPlatform()
        {
            if (IntPtr.Size == 8)
                return "x64";
            else
                return "x86";
        }
        #endregion
	}
}
