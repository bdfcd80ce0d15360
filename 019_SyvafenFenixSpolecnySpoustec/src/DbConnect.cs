/*
 * Connects the launcher to its database and prepares the global state that the main window needs.
 * ConnectToDb gets the connection info, starts an about process and loads the licence. It then
 * turns the connection string into one Entity Framework can open and checks it through
 * testEfcConnectToDB. It stores the login data for modules, either as hex session data or as a
 * session file, and loads the user's module list and the database version list into Globals. It
 * returns true only when the launcher, database and MSI version checks all pass, and any exception
 * is shown in a message box and yields false.
 */
using Syvafen.Fenix.SpolecnySpoustec.DbContexts;
using Syvafen.Fenix.SpolecnySpoustec.Models.Installation;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using Syvafen.Fenix.SpolecneKlient.Routines;
using static Syvafen.Fenix.SpolecneKlient.SpojeniDb;
using LauncherDbContext = Syvafen.Fenix.SpolecnySpoustec.DbContexts.LauncherDbContext;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using System.Windows;
using Microsoft.Data.SqlClient;
using Microsoft.EntityFrameworkCore;
using Microsoft.Extensions.DependencyInjection;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.Starter;
using Syvafen.Fenix.SpolecneKlient.Licensing;
using Syvafen.Fenix.SpolecneKlient.LicensingII;
using Syvafen.Fenix.PackageService;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec
{
    internal static class DbConnect
    {
        /// <summary>
        /// Separator between the five fields of the session string built in ConnectToDb; it is not
        /// readonly, and changing it changes the layout of that string.
        /// </summary>
        private static string OUTER_DELIMETER = ";";
        /// <summary>
        /// Shared for the process lifetime: ConnectToDb arms it with CancelAfter(5000) and
        /// NewFileExists polls its token, so the wait for the session file ends after about five
        /// seconds.
        /// </summary>
        private static readonly CancellationTokenSource s_cts = new CancellationTokenSource();

        public static bool ConnectToDb()
        {
            // Makes legacy code pages such as windows-1250 available to Encoding on .NET; it is
            // registered before anything below runs.
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
            // Hands the process's command-line arguments to the shared CommandLine helper before
            // PripojitQuietlyOrWithDialog runs.
            SpolecneKlient.Starter.CommandLine.SetProcessArguments(Environment.GetCommandLineArgs().ToList().AsReadOnly());

            try
            {
                ConnectionInfo conInfo = new SpojeniDb().PripojitQuietlyOrWithDialog();
                // Continues only with connection info that reports a working connection and a
                // verified user; a null result or a failed check falls through to return false
                // with no message.
                if ((conInfo != null) && (conInfo.JeSpojeniOK) && (conInfo.UzivatelOveren == EUzivatelOveren.OK))
                {
                    // Starts the about process with a 6000 ms argument while loading runs; the
                    // handle may be null, and it is killed only on the session-file timeout and on
                    // a failed Entity Framework connection.
                    Process procAbout = startProcAbout(6000);

                    conInfo.BuildConnectionString();
                    ConnectionKeeper.SetConnStringIfEmpty(conInfo.ConnString, conInfo.Provider);
                                        
                    LicenceChecker licChecker = new LicenceChecker();
                    licChecker.LoadFromDBFull(string.Empty);
                    LicenceFeatureList licensedFeatures = licChecker.GetLicensedFeatures();
                    // A null feature list is replaced by a NONE-typed list, so the licence filter
                    // in the module query below still has a list to test against.
                    if (licensedFeatures == null)
                        licensedFeatures = new LicenceFeatureList(LicenceFeatureList.TypeOfContent.NONE);

                    Globals.IsUpdateServiceLicensed = licChecker.IsSubFeatureLicensed("HFAI");
                    Globals.CustomerID = licChecker.CustomerID;
                    ConnectionInfo oldConInfo = conInfo.Clone();
                    // Must be set before modifyAndTestConnStringEFC, which branches on it to
                    // decide whether the TrustServerCertificate retry applies.
                    Globals.Instance.IsSqlServer = oldConInfo.Provider == ESupportedProviders.MSSQL_OLEDB;
                    // Returns the string without its Provider part; a failed final connection test
                    // throws from inside and lands in the outer catch.
                    string dbConnectionString = modifyAndTestConnStringEFC(ref procAbout, oldConInfo.ConnString);
                    Globals.Instance.DbConnectionString = dbConnectionString;

                    string loginName;
                    // A Windows identity name is reduced to its user-name part by ExtractUserName;
                    // any other value is used unchanged, and the result is the login that the
                    // module queries compare against.
                    if (WindowsIdentityRoutines.IsValidCurrentWindowsIdentityName(conInfo.FxUzivatel))
                    {
                        loginName = WindowsIdentityRoutines.ExtractUserName(conInfo.FxUzivatel);
                    }
                    else
                    {
                        loginName = conInfo.FxUzivatel;
                    }
                    Globals.Instance.LoginPrihlasenehoUzivatele = loginName;
                    Globals.Instance.ConnectionInfo = conInfo;

                    // These run before the module list is built, because the steps below read the
                    // user's module order setting and Globals.InstalledProductTargetPathIDM.
                    Settings.ReadCurrentUserSpoustecSettings();
                    Settings.ReadLocalMachineInstallSettings();
                    Settings.ReadLocalMachineWebLinkPolicySettings();
                    InstallationTools.DetectProductInstallState();
                    Settings.ReadInstalledVersion();

                    // Five fields joined by OUTER_DELIMETER in a fixed order: DSN, database login,
                    // database password, the resolved login name and the user's password.
                    string _stringToConnFile = $"{conInfo.DSN}{OUTER_DELIMETER}{conInfo.DbLogin}{OUTER_DELIMETER}{conInfo.DbLoginPWD}{OUTER_DELIMETER}{loginName}{OUTER_DELIMETER}{conInfo.FxUzivPWD}";
                    // Whether the vault server started selects the session format: true keeps the
                    // string in memory as hex text, otherwise it is written to a session file
                    // whose path is stored.
                    Globals.newSessionFormat = SspVaultClient.StartVaultServer();

                    if (Globals.newSessionFormat == true)
                    {
                        Globals.Instance.SessionData = StringToHexaConvertor.TextToHexa(_stringToConnFile);
                    }
                    else
                    {
                        SessionStartProperties sssp = new SessionStartProperties();
                        sssp.CreateSession();
                        sssp.SaveData(_stringToConnFile);
                        try
                        {
                            // NewFileExists polls until the file appears; after 5000 ms the token
                            // throws OperationCanceledException, which is caught here, kills the
                            // about process and raises a timeout error to the outer catch.
                            s_cts.CancelAfter(5000);
                            NewFileExists(sssp.FileName);
                        }
                        catch
                        {
                            stopProcAbout(procAbout);
                            throw new Exception($"Časový limit vypršel, soubor s údaji pro připojení k databázi nebyl vytvořen!");
                        }

                        // Only the file-based format sets this path; MainWindow passes it to every
                        // module it opens.
                        Globals.Instance.PathFenixConnectionFile = sssp.FileName;
                    }

                    // bere celý seznam
                    using (LauncherDbContext dbContext = new())
                    {
                        // Three queries joined with Union, which drops duplicate rows. The first
                        // returns modules reachable through the user's groups, kept only when the
                        // prefix matches a licensed feature code in lower case, with code vil
                        // matched as mat. The second returns the oou module whenever the user has
                        // group access to it, with no licence filter. The third returns the sau
                        // module when the user's typ_uziv is 1. Every row carries order_pos 999,
                        // so modules missing from the saved order sort last.
                        Globals.Instance.ModulyPrihlasenehoUzivatele = dbContext.ModulyPrihlasenehoUzivatele.FromSqlInterpolated($@"SELECT prefix_apl, nazev_apl, 999 AS order_pos 
                                                                                                                                  FROM aplikace a 
                                                                                                                                 WHERE EXISTS (SELECT f.id_fun FROM aplfun f, aplskup s, skupfun k, uzivsk p, uzivatel u 
                                                                                                                                                WHERE a.id_apl = f.id_apl 
                                                                                                                                                  AND a.id_apl = s.id_apl 
                                                                                                                                                  AND s.id_skup = k.id_skup 
                                                                                                                                                  AND k.id_skup = p.id_skup 
                                                                                                                                                  AND p.id_uziv = u.id_uziv 
                                                                                                                                                  AND LTRIM(RTRIM(LOWER(u.login_uziv))) = {loginName})")
                                                                                   .Where(w => licensedFeatures.Select(s => s.Code.ToLower() != "vil" ? s.Code.ToLower() : "mat").ToList().Contains(w.Prefixplikace.ToLower()))
                                                                                   .Union(dbContext.ModulyPrihlasenehoUzivatele.FromSqlRaw(@"SELECT prefix_apl, nazev_apl, 999 AS order_pos 
                                                                                                                                  FROM aplikace a 
                                                                                                                                 WHERE EXISTS (SELECT f.id_fun FROM aplfun f, aplskup s, skupfun k, uzivsk p, uzivatel u 
                                                                                                                                                WHERE a.id_apl = f.id_apl 
                                                                                                                                                  AND a.id_apl = s.id_apl 
                                                                                                                                                  AND s.id_skup = k.id_skup 
                                                                                                                                                  AND k.id_skup = p.id_skup 
                                                                                                                                                  AND p.id_uziv = u.id_uziv 
                                                                                                                                                  AND LTRIM(RTRIM(LOWER(u.login_uziv))) = {0})
                                                                                                                                  AND LTRIM(RTRIM(LOWER(prefix_apl))) = 'oou'", loginName))
                                                                                   .Union(dbContext.ModulyPrihlasenehoUzivatele.FromSqlRaw(@"SELECT p.prefix_apl, p.nazev_apl, 999 AS order_pos
                                                                                                                                                 FROM aplikace p 
                                                                                                                                                WHERE LTRIM(RTRIM(LOWER(p.prefix_apl))) = 'sau'
                                                                                                                                                      AND EXISTS(SELECT u.typ_uziv FROM uzivatel u 
                                                                                                                                                                  WHERE LTRIM(RTRIM(LOWER(u.login_uziv))) = {0}
                                                                                                                                                                    AND u.typ_uziv = 1)", loginName))
                                                              .ToList();
                    }

                    // An IDM entry is inserted right after SAU only when SAU is present and an IDM
                    // install path is known; SAU is matched on the trimmed prefix.
                    int idxSAU = Globals.Instance.ModulyPrihlasenehoUzivatele.FindIndex(i => i.Prefixplikace.Trim() == "SAU");
                    if (idxSAU >= 0 && !string.IsNullOrEmpty(Globals.InstalledProductTargetPathIDM))
                        Globals.Instance.ModulyPrihlasenehoUzivatele.Insert(idxSAU + 1, new ModulPrihlasenehoUzivatele() { Prefixplikace = "IDM", NazevAplikace = "Helios Administrace" });

                    // Runs after the IDM insertion, so the IDM entry takes part in the sort.
                    reorderModulyPrihlasenehoUzivatele();

                    DbVersionChecker dbVersionChecker = new DbVersionChecker();
                    Version minimalVersion = dbVersionChecker.MinimalRequiredVersion;
                    // Packs the minimal version into one integer, Major*100000 + Minor*1000 +
                    // Revision: Major 4, Minor 2 and Revision 15 give 402015, which is compared
                    // with verze below.
                    int minimalIntVersion = minimalVersion.Major * 100000 + minimalVersion.Minor * 1000 + minimalVersion.Revision;
                    using (LauncherDbContext dbContext = new())
                    {
                        // The union yields the highest OK version plus every OK version at or
                        // above the minimum, sorted ascending; when the maximum also meets the
                        // minimum, Union keeps it once.
                        Globals.Instance.CisloVerzeDatabazeFenix = dbContext.CisloVerzeDatabazeFenix.FromSqlRaw($@"SELECT MAX(verze) AS cislo_verze
                                                                                                                     FROM sau_verzedb 
                                                                                                                    WHERE LTRIM(RTRIM(indikace)) = 'OK' "
                                                                                  ).Union(dbContext.CisloVerzeDatabazeFenix.FromSqlRaw(@"SELECT verze AS cislo_verze
                                                                                                                             FROM sau_verzedb 
                                                                                                                            WHERE LTRIM(RTRIM(indikace)) = 'OK' 
                                                                                                                              AND verze >= {0}", minimalIntVersion)
                                                                                  ).OrderBy(o => o.CisloVerze).ToList();
                    }

                    // The launcher, database and MSI checks run in that order, and each runs only
                    // if the ones before it passed, so the first failure decides the result.
                    bool inAcceptableVersions = AutoUpdatesTools.TestActualVersion();
                    if (inAcceptableVersions)
                        inAcceptableVersions = dbVersionChecker.IsDbInActualOrNextVersion(true);
                    if (inAcceptableVersions)
                    {
                        MsiVersionChecker msiVChecker = new MsiVersionChecker();
                        inAcceptableVersions = msiVChecker.ActualMsiVersionTest(true);
                    }
                    return inAcceptableVersions;
                }
            }
            catch (Exception ex)
            {
                // Any exception from the steps above, including the timeout and connection errors
                // raised here, is shown by its message and the method falls through to false.
                MessageBox.Show(ex.Message, "Chyba");
            }
            return false;
        }

        /// <summary>
        /// Opens a connection through a new LauncherDbContext, disposed afterwards, to test the
        /// current global connection string. On failure it either returns false or, when
        /// throwException is set, kills the about process and throws a message whose connection
        /// string is passed through LoggingSupport.GetConnStringForLog with the key "password".
        /// </summary>
        private static bool testEfcConnectToDB(ref Process procAbout, bool throwException = false)
        {
            using (LauncherDbContext dbContext = new())
            {
                try
                {
                    dbContext.Database.OpenConnection();
                    return true;
                }
                catch (Exception ex)
                {
                    if (throwException)
                    {
                        stopProcAbout(procAbout);
                        throw new Exception($@"Entity Framework nedokázal navázat spojení s vybranou databází.{Environment.NewLine}{Environment.NewLine}Chyba: {ex.Message}{Environment.NewLine}{Environment.NewLine}Connect: {LoggingSupport.GetConnStringForLog(Globals.Instance.DbConnectionString, "password")}");
                    }
                    return false;
                }
            }
        }

        // sql server se někde výjimečně ukazuje potřeba <TrustServerCertificate=true;>
        private static string modifyAndTestConnStringEFC(ref Process procAbout, string sourceConnString)
        {
            // Removes each listed key from its start through the next semicolon, because SqlClient
            // does not accept the OLE DB Provider keyword: "Provider=SQLOLEDB;Data Source=srv;"
            // becomes "Data Source=srv;".
            foreach (string s in new string[] { "Provider" })
            {
                int idx0 = sourceConnString.IndexOf(s);
                if (idx0 != -1)
                {
                    int idx1 = sourceConnString.IndexOf(";", idx0);
                    sourceConnString = sourceConnString.Remove(idx0, idx1 - idx0 + 1);
                }
            }

            // Stored before each test because testEfcConnectToDB creates its context without
            // arguments and reports Globals.Instance.DbConnectionString in its error text.
            Globals.Instance.DbConnectionString = sourceConnString;
            if (Globals.Instance.IsSqlServer)
            {
                // For SQL Server a first failure is retried once with TrustServerCertificate=true
                // appended, unless the string already ends with that setting, and the retry throws
                // on failure; other providers get a single test that throws on failure.
                if (!testEfcConnectToDB(ref procAbout, false))
                {
                    if (!sourceConnString.EndsWith("TrustServerCertificate=true", StringComparison.OrdinalIgnoreCase) &&
                        !sourceConnString.EndsWith("TrustServerCertificate=true;", StringComparison.OrdinalIgnoreCase))
                    {
                        sourceConnString = $"{sourceConnString}" + $";TrustServerCertificate=true";
                        Globals.Instance.DbConnectionString = sourceConnString;
                    }
                    if (!testEfcConnectToDB(ref procAbout, true))
                        return string.Empty;
                    return sourceConnString;
                }
                return sourceConnString;
            }
            else if (!testEfcConnectToDB(ref procAbout, true))
                return string.Empty;

            return sourceConnString;
        }
        private static void reorderModulyPrihlasenehoUzivatele()   //přeřazení seznamu modulů, které definují kam budou pivně umístěny 
        {
            // Positions are handed out in the order of the saved setting. With setting MAT, SAU
            // and list SAU, OOU, MAT, MAT gets 0, SAU gets 1 and OOU keeps 999, giving MAT, SAU,
            // OOU. Matching ignores case and surrounding spaces, and a prefix that appears twice
            // gets two consecutive positions.
            int idx = 0;
            foreach (string stt in Settings.CurrentUserSpoustecSettings.ModulesOrderSetting)
            {
                foreach (ModulPrihlasenehoUzivatele item in Globals.Instance.ModulyPrihlasenehoUzivatele)
                {
                    if (item.Prefixplikace.Trim().ToUpper() == stt.Trim().ToUpper())
                    {
                        item.OrderPosition = idx;
                        idx++;
                    }
                }
            }
            // OrderBy is stable, so entries with equal positions, such as the unlisted 999 ones,
            // keep their query order.
            Globals.Instance.ModulyPrihlasenehoUzivatele = Globals.Instance.ModulyPrihlasenehoUzivatele.OrderBy(o => o.OrderPosition).ToList();
        }
        private static bool NewFileExists(string fileName)
        {
            // Blocks the calling thread, checking every 100 ms, until the file exists or s_cts is
            // cancelled, in which case ThrowIfCancellationRequested throws.
            while (!File.Exists(fileName))
            {
                s_cts.Token.ThrowIfCancellationRequested();
                Thread.Sleep(100);
            }
            return true;
        }
        private static Process startProcAbout(int timerMiliseconds = 0)
        {
            Process process = null;
            // Looks for the about executable in the folder of the running executable; it returns
            // null when the file is missing or fails to start, and stopProcAbout accepts null.
            string fullProcessName = Path.Combine(Path.GetDirectoryName(Process.GetCurrentProcess().MainModule.FileName), "Fenix.exe");
            if (File.Exists(fullProcessName))
            {
                process = new Process();

                string fileArguments = string.Empty;
                // A zero timer starts it with /about; otherwise the milliseconds go in
                // parentheses, as in /about(6000).
                if (timerMiliseconds == 0)
                    fileArguments = $@"/about";
                else
                    fileArguments = $@"/about({timerMiliseconds})";

                ProcessStartInfo psi = new ProcessStartInfo()
                {
                    FileName = fullProcessName,
                    Arguments = fileArguments,
                    UseShellExecute = false
                };

                try
                {
                    process.StartInfo = psi;
                    process.Start();
                }
                catch
                {
                    process = null;
                }
            }
            return process;
        }
        private static void stopProcAbout(Process procAbout)
        {
            if (procAbout != null)
            {
                try
                {
                    // Any exception from Kill is ignored.
                    procAbout.Kill();
                }
                catch
                {; }
            }
        }

        public static void ResetDbConnection()
        {
            // Clears every SqlClient connection pool and then resets ConnectionKeeper, so later
            // connections are not taken from pooled ones.
            SqlConnection.ClearAllPools();
            ConnectionKeeper.Reset();
        }
    }
}
