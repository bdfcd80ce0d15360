/*
 * Runs one installation or update session whose kind is set by a one-letter batch type. The
 * constructor validates the package path, type, version and patch and reads a test-mode flag from
 * the registry. DoWork then runs the preconditions for that type and hands off to one of four
 * procedures. Each procedure opens the progress window, has InstallationTools detect the install
 * state and the original version, runs external installers, backups or database upgrades through
 * WatchedProcess, and saves logs through Repository. Most also send feedback with the old and new
 * versions, show the log dialog on warnings or errors, and start the application again when the
 * run succeeded. The static InstallationTools state, such as originalVersion, newVersion and
 * ServerSourceAdminClient, is read throughout, so its detect and read calls must come first.
 */
using Microsoft.Win32;
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Management;
using System.Security.Principal;
using System.Threading;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using WinEventLog = System.Diagnostics.EventLog;

namespace Syvafen.Fenix.UpdateService
{
    public class UpdateService
    {
        [DllImport("kernel32.dll", SetLastError = true)]
        private static extern IntPtr GetStdHandle(Int32 nStdHandle);

        private const Int32 STD_INPUT_HANDLE = -10;
        private const Int32 STD_OUTPUT_HANDLE = -11;
        private const Int32 STD_ERROR_HANDLE = -12;


        /// <summary>
        /// Enumerator definujici typy instalacnich balicku – balicky pro instalaci noveho produktu, pro aktualizaci pro pridani zdroje nebo klienta
        /// </summary>
        public enum InstallBatchType
        {
            /// <summary>
            /// instalace produktu, jeho povyseni na vyssi verzi
            /// </summary>
            I
           ,
            /// <summary>
            /// aktualizace produktu
            /// </summary>
            P
           ,
            /// <summary>
            /// doinstalace klienta na zdroj produktu
            /// </summary>
            C
           ,
            /// <summary>
            /// doinstalace _BIN balicku na klienta
            /// </summary>
            B
        }


        /// <summary>
        /// Enumerator definujici druly instalacnich operaci
        /// </summary>
        public enum InstallActionType
        {
            /// <summary>
            ///  instalace produktu, jeho povyseni na vyssi verzi
            /// </summary>
            I
        }


        /// <summary>
        /// Enumerator určující typy hlaseni o chybovem stavu behem aktualizacni sluzby
        /// </summary>
        public enum CompletionStatusType
        {
            /// <summary>
            /// instalacni proces nebyl vubec zahajen, feedback se nesetnduje
            /// </summary>
            NotRegistered = 0
           ,
            /// <summary>
            /// instalacni proces probehl z pohledu aktualizacni služby OK – zadne chyby
            /// </summary>
            FinishedOK
           ,
            /// <summary>
            /// instalacni proces probehl z pohledu aktualizacni služby OK, ale pri instalaci se vyskytly varovani
            /// </summary>
            FinishedWithWarnings
           ,
            /// <summary>
            /// instalacni proces probehl z pohledu aktualizacni služby se vyskytly chyby
            /// </summary>
            FinishedWithErrors
           ,
            /// <summary>
            /// instalacni proces byl prerusen, jeho dokonceni je mozne pokusem znova
            /// </summary>
            Unfinished
        }


        /// <summary>
        ///  umoznuje globalni zmenu trvbani hlaseni (Zjednodusene – jsou servery z pohledu webovych sluzeb propojene)
        /// </summary>
        private bool TestMode;

        /// <summary>
        /// Constructor arguments, stored unchanged. Version and patch are joined as "version.patch"
        /// in process descriptions, log texts and the registry value written by
        /// WriteRegistryLastVersionForPatch.
        /// </summary>
        private string installPackageFileName;
        private string selectedBatchType;
        private string selectedProductVersion;
        private string selectedPatchNumber;

        /// <summary>
        /// Stays null until a procedure assigns it, from Repository in the patch and high-version
        /// procedures or from the client install configuration in the client ones. The feedback
        /// calls in the catch blocks pass whatever it holds at that point.
        /// </summary>
        private string[] licenceIDs;

        /// <summary>
        /// The first two are parent key paths under HKLM and HKCU, to which an UpdateService subkey
        /// is added when the last version is written. The third holds the TestMode and
        /// SuppressConfigErrorWarning flags.
        /// </summary>
        private const string _HKLMRegKeyInstal = @"SOFTWARE\VELTETRA\Fenix\INSTALACE";
        private const string _HKCURegKeySpol = @"Software\VELTETRA\Fenix\!Spol";
        private const string _HKLMRegKeyInstalUpdateService = @"SOFTWARE\VELTETRA\Fenix\INSTALACE\UpdateService";

        /// <summary>
        /// Konstruktor – doplni a provere vstupni hodnoty, nastavi TestMode
        /// </summary>
        /// <param name="InstallPackageFileName"> uplna cesta k instalacnimu balicku pro instalaci/aktualizaci stazena z uloziste</param>
        /// <param name="SelectedBatchType"> typ instalacniho balicku: "I" - instalační balíček (ZIP), "P" - aktualizační balíček (EXE), "C" - doplňovací balíček klienta na zdroj (EXE), "B" - balíček _BIN pro klienta (EXE)</param>
        /// <param name="SelectedProductVersion"> Verze instalovaneho balicku – parametr predavany prohlizeci – ve formatu "v.r"</param>
        /// <param name="SelectedPatchNumber">Upřesnění vydání - kǘd pro nejvyšší verzi </param>
        public UpdateService(string InstallPackageFileName, string SelectedBatchType, string SelectedProductVersion, string SelectedPatchNumber)
        {
            installPackageFileName = InstallPackageFileName;
            selectedBatchType = SelectedBatchType;
            selectedProductVersion = SelectedProductVersion;
            selectedPatchNumber = SelectedPatchNumber;
            // The file check runs before the type check, so an unknown type with a missing file
            // reports the missing file. Type C skips it because DoWork's C branch never tests a
            // package extension.
            if (SelectedBatchType != "C" && !File.Exists(installPackageFileName))
                throw new Exception("Instalační balíček \"" + installPackageFileName + "\" neexistuje!");
            // Only the four InstallBatchType letters are accepted, compared case-sensitively, so
            // "i" is rejected.
            if (selectedBatchType != "I" && selectedBatchType != "P" && selectedBatchType != "C" && selectedBatchType != "B")
                throw new Exception("Nepovolená hodnota pro typ instalačního balíčku: \"" + selectedBatchType + "\" !");
            // The version must contain a dot, as in "12.3". The patch must not contain one, as in
            // "5". Together they form "12.3.5" in the messages.
            if (selectedProductVersion == string.Empty || !selectedProductVersion.Contains("."))
                throw new Exception("Nesprávná hodnota čísla verze: \"" + selectedProductVersion + "\" !");
            if (selectedPatchNumber == string.Empty || selectedPatchNumber.Contains("."))
                throw new Exception("Nesprávná hodnota čísla aktualizace: \"" + selectedPatchNumber + "\" !");
            TestMode = GetTestModeValueFromRegistry();
        }


        /// <summary>
        ///  vrati true, kdyz je ponechana zaskrtnuta moznost "TestMode"
        /// </summary>
        /// <returns></returns>
        private bool GetTestModeValueFromRegistry()
        {
            // false is passed as the default for the TestMode value.
            return SystemSupport.GetStringBoolRegistryValue(RegistryHive.LocalMachine, _HKLMRegKeyInstalUpdateService, "TestMode", false);
        }


        /// <summary>
        /// pripadne Doplni informaci o pruchodu v instalačním okně do  FeedbackLogText
        /// </summary>
        private string FeedbackLogText = string.Empty;


        /// <summary>
        ///testuje stav Fenixu, zda je spusteny, podle jeho stavu zvoli spravnou metodu instalace/aktualizace
        /// </summary>
        public void DoWork()
        {
            switch (selectedBatchType)
            {
                case "I":
                    if (installPackageExtensionTest(".zip", "pro instalaci nové verze produktu ")
                        && SystemSupport.FenixAppsRunningTest()
                        && LoggingSupport.SetUpLoggingForProcess()) DoInstallHighVersion();
                    break;
                case "P":
                    if (installPackageExtensionTest(".exe", "pro instalaci aktualizačního balíčku ")
                        && LoggingSupport.SetUpLoggingForProcess()) DoInstallPatch();
                    break;
                case "B":
                    if (installPackageExtensionTest(".exe", "pro instalaci aktualizačního balíčku ")
                        && LoggingSupport.SetUpLoggingForProcess()) DoInstallBINPackageOnClient();
                    break;
                case "C":
                    if (SystemSupport.FenixAppsRunningTest()
                        && LoggingSupport.SetUpLoggingForProcess()) DoInstallClientToSource();
                    break;
            }
        }


        /// <summary>
        ///  otestuje, zda verze k instalaci ma odpovidající priponu
        /// </summary>
        /// <param name="extension"></param>
        /// <returns></returns>
        private bool installPackageExtensionTest(string extension, string detailMsg = "")
        {
            // The extension is lower-cased before the comparison, so "PATCH.EXE" passes for
            // ".exe". A mismatch throws with detailMsg in the message, and no path returns false.
            string test = Path.GetExtension(installPackageFileName).ToLower();
            if (test == extension)
            {
                return true;
            }
            throw new Exception("Nepodporovaná přípona staženého souboru \"" + test + "\" " + detailMsg + "!");
        }


        /// <summary>
        /// Instalace / aktualizace - detekuje, zda je registry instalace nebo je naistalovana normalne aplikace Fenix, provede podle infa instalaci/aktualizaci, 
        /// ceka dokud se neukonci aktualizace a prevedou se logy z registrů do databaze, spusti Fenix
        /// </summary>
        private void DoInstallPatch()
        {
            // Order matters here. The install state and original version are read first, licence
            // IDs are taken before the installer runs, and logs are saved before the new version
            // is read and feedback is sent.
            string LogText = string.Empty;
            try
            {
                string processFileName = installPackageFileName;
                string processArguments = "/S";
                string processDescription = "Aktualizace HELIOS Fenix " + selectedProductVersion + "." + selectedPatchNumber;
                ProcessWatch.ShowWindowForPatch();
                ProcessWatch.SetWaitCursor();
                WatchedProcess processWatch = new WatchedProcess();
                processWatch.WaitForAsyncPause(500);

                InstallationTools.DetectMainProductInstallState();
                InstallationTools.ReadOriginalVersion();
                // The returned flag decides whether the installer runs at all and whether the new
                // version is read afterwards.
                bool registryInstallation = InstallationTools.WriteRegistryInstallPathForPatch();
                bool patchStateOpen = false;

                ConfigurationManager.ConfigurationLoadnigStateEnum configurationLoadnigState = ConfigurationManager.ReadConfiguration();
                // Returning here happens inside the try, before any feedback is sent or the
                // progress window is hidden.
                if (!evaluateConfigurationLoadnigState(InstallBatchType.P, configurationLoadnigState))
                    return;
                Repository repository = new Repository();
                licenceIDs = repository.GetAllLicenceIDs();
                if (registryInstallation)
                {
                    WatchedProcess processPatch = new WatchedProcess(processFileName, processArguments, processDescription);
                    // patchStateOpen stays false when the installer is not started. It gates the
                    // client install configuration write and the application restart below.
                    patchStateOpen = processPatch.WaitForAsyncProcess(PauseAfter: 2500);
                }
                ProcessWatch.SetWaitCursor();
                // The log folder files are locked before Repository saves them under batch type P,
                // followed by a 200 pause.
                LoggingSupport.LockFilesInLogFolder();
                repository.TrySaveLogs(InstallBatchType.P);
                Thread.Sleep(200);
                if (registryInstallation)
                    InstallationTools.ReadNewVersion();
                // This step needs both a true result from the installer wait and a server-side
                // admin client. A BIN package link is recorded only when one exists for this
                // version and patch, and the client install configuration is written in either
                // case.
                if (patchStateOpen && InstallationTools.ServerSourceAdminClient)
                {
                    if (SystemSupport.existBINPackageOnFtp(selectedProductVersion, selectedPatchNumber))
                    {
                        InstalPackageParams installPackageParams = new InstalPackageParams { PackageFilePath = SystemSupport.GetBINPackageLink(selectedProductVersion, selectedPatchNumber), ProductVersion = selectedProductVersion, PatchNumber = selectedPatchNumber };
                        ConfigurationManager.WriteClientInstallParam(installPackageParams, ConfigurationManager.ClientInstallConfigParamEnum.PackageBIN);
                    }
                    ConfigurationManager.WriteClientInstallConfiguration();
                }
                ProcessWatch.SetDefaultCursor();
                // LogText is filled by reference with the current log, and that text is sent as
                // the feedback body.
                LoggingSupport.LogMessageLevel logMessageLevel = LoggingSupport.GetCurrentLogMessageLevel(ref LogText);
                FeedbackSupport feedback = new FeedbackSupport(licenceIDs
                   , InstallBatchType.P
                   , InstallActionType.I
                   , logMessageLevel
                   , InstallationTools.originalVersion
                   , InstallationTools.newVersion
                   , LogText
                );
                feedback.SendInfoFeedback(TestMode);
                // The log dialog opens only for levels above Information, so a clean run goes
                // straight to hiding the window.
                if (logMessageLevel > LoggingSupport.LogMessageLevel.Information)
                {
                    // po zpracovani vyvola displayLog
                    frmResultLogView frm = new frmResultLogView();
                    frm.ShowDialog();
                }
                ProcessWatch.HideWindow();
                if (patchStateOpen)
                    SystemSupport.StartFenixExe();
            }
            catch (Exception e)
            {
                // On any exception, whatever version is now installed is read so the Unfinished
                // feedback carries both versions. The full exception is then logged as Error, and
                // the application is not restarted.
                InstallationTools.ReadNewVersion();
                LogText = "Aktualizace nebyla dokončena!";
                FeedbackSupport feedback = new FeedbackSupport(licenceIDs
                   , InstallBatchType.P
                   , InstallActionType.I
                   , CompletionStatusType.Unfinished
                   , InstallationTools.originalVersion
                   , InstallationTools.newVersion
                   , LogText
                );
                feedback.SendInfoFeedback(TestMode);

                LoggingSupport.WriteLog("Chyba při instalaci balíčku aktualizace " + selectedProductVersion + "." + selectedPatchNumber + ":\r\n\r\n" + e.ToString(), LoggingSupport.LogMessageLevel.Error);
                ProcessWatch.HideWindow();
            }
        }


        /// <summary>
        /// Follows DoInstallPatch but skips the configuration check. It saves logs on the client
        /// under batch type B and takes licence IDs from the client install configuration. It sends
        /// no feedback when it succeeds, and instead records the installed version in the registry.
        /// </summary>
        private void DoInstallBINPackageOnClient()
        {
            string LogText = string.Empty;
            try
            {
                string processFileName = installPackageFileName;
                string processArguments = "/S";
                string processDescription = "HELIOS Fenix, společné komponenty pro " + selectedProductVersion + "." + selectedPatchNumber;
                ProcessWatch.ShowWindowForPatch();
                ProcessWatch.SetWaitCursor();
                WatchedProcess processWatch = new WatchedProcess();
                processWatch.WaitForAsyncPause(500);

                InstallationTools.DetectMainProductInstallState();
                InstallationTools.ReadOriginalVersion();
                bool registryInstallation = InstallationTools.WriteRegistryInstallPathForPatch();
                bool patchStateOpen = false;

                if (registryInstallation)
                {
                    WatchedProcess processPatch = new WatchedProcess(processFileName, processArguments, processDescription);
                    patchStateOpen = processPatch.WaitForAsyncProcess(PauseAfter: 2500);
                }

                ProcessWatch.SetWaitCursor();
                LoggingSupport.LockFilesInLogFolder();
                Repository repository = new Repository();
                repository.TrySaveLogsOnClient(InstallBatchType.B);
                Thread.Sleep(200);
                if (registryInstallation)
                    InstallationTools.ReadNewVersion();
                ProcessWatch.SetDefaultCursor();

                LoggingSupport.LogMessageLevel logMessageLevel = LoggingSupport.GetCurrentLogMessageLevel(ref LogText);
                licenceIDs = ConfigurationManager.getLicenceIDsFromClientInstallConfig();
                // The version is written whenever the registry-based installation applies, even if
                // patchStateOpen is false.
                if (registryInstallation)
                    WriteRegistryLastVersionForPatch("LastClientBINPackage");

                if (logMessageLevel > LoggingSupport.LogMessageLevel.Information)
                {
                    frmResultLogView frm = new frmResultLogView();
                    frm.ShowDialog();
                }
                ProcessWatch.HideWindow();
                if (patchStateOpen)
                    SystemSupport.StartFenixExe();
            }
            catch (Exception e)
            {
                InstallationTools.ReadNewVersion();
                LogText = "Aktualizace nebyla dokončena!";
                // The failure feedback uses batch type P, the same as DoInstallPatch.
                FeedbackSupport feedback = new FeedbackSupport(licenceIDs
                    , InstallBatchType.P
                    , InstallActionType.I
                    , CompletionStatusType.Unfinished
                    , InstallationTools.originalVersion
                    , InstallationTools.newVersion
                    , LogText
                 );
                feedback.SendInfoFeedback(TestMode);

                LoggingSupport.WriteLog("Chyba při instalaci balíčku aktualizace " + selectedProductVersion + "." + selectedPatchNumber + ":\r\n\r\n" + e.ToString(), LoggingSupport.LogMessageLevel.Error);
                ProcessWatch.HideWindow();
            }
        }


        /// <summary>
        /// Writes "version.patch" under the named value in the UpdateService subkey of both hives,
        /// HKLM first. A missing HKLM key is skipped without error, while a missing HKCU key throws
        /// with the message returned by OpenOrCreateRegistrySubKey.
        /// </summary>
        private void WriteRegistryLastVersionForPatch(string valueName)
        {
            string RegValueText = selectedProductVersion + "." + selectedPatchNumber;
            string exception;
            RegistryKey tempRegistryKey = SystemSupport.OpenOrCreateRegistrySubKey(RegistryHive.LocalMachine, _HKLMRegKeyInstal, "UpdateService", true, out exception);
            if (tempRegistryKey != null)
                tempRegistryKey.SetValue(valueName, RegValueText);
            tempRegistryKey = SystemSupport.OpenOrCreateRegistrySubKey(RegistryHive.CurrentUser, _HKCURegKeySpol, "UpdateService", true, out exception);
            if (tempRegistryKey != null)
                tempRegistryKey.SetValue(valueName, RegValueText);
            else
                throw new Exception(exception);
        }


        /// <summary>
        /// Instalace vyssi verze Fenixu, metoda sama vyhodnoti, zda zacina na pocatku nove verze DB či se jedna o ponravu DB z nejake stare verze 
        /// </summary>
        private void DoInstallHighVersion()
        {
            // Steps in order: read configuration, unzip the package, back up flagged databases,
            // run DoUpgrade, upgrade every database, delete the extracted files, then send
            // feedback, save logs and show the log dialog. Unlike the other procedures, the dialog
            // is shown every time.
            string output = string.Empty;
            string fileName;
            ProcessWatch.ShowWindow();
            ProcessWatch.SetWaitCursor();
            ProcessWatch.AddProcessMessage("Příprava instalace ...", false);
            InstallationTools.DetectMainProductInstallState();
            InstallationTools.ReadOriginalVersion();

            ConfigurationManager.ConfigurationLoadnigStateEnum configurationLoadnigState = ConfigurationManager.ReadConfiguration();
            if (!evaluateConfigurationLoadnigState(InstallBatchType.I, configurationLoadnigState))
                return;
            // The client install configuration is read only for a server-side admin client, where
            // it is later written back and copied to the new target path.
            if (InstallationTools.ServerSourceAdminClient)
                ConfigurationManager.ReadClientInstallConfiguration();
            int databasesCount = ConfigurationManager.GetDatabasesCount();
            // The package is extracted next to itself into a folder named after it, so
            // C:\Temp\pkg.zip goes to C:\Temp\pkg.
            string installPackageExtractFolder = Path.GetDirectoryName(installPackageFileName) + @"\" + Path.GetFileNameWithoutExtension(installPackageFileName);
            int sleepPause = 900;
            // An existing folder is deleted first because ExtractToDirectory throws when a target
            // file already exists. The pause after extraction is then 300 instead of 900.
            if (Directory.Exists(installPackageExtractFolder))
            {
                Directory.Delete(installPackageExtractFolder, true);
                sleepPause = 300;
            }

            ZipFile.ExtractToDirectory(installPackageFileName, installPackageExtractFolder);
            Thread.Sleep(sleepPause);
            ProcessWatch.AddProcessMessage("Příprava instalace.", true, true);
            ProcessWatch.SetDefaultCursor();

            InstallationTools installationTools = new InstallationTools(installPackageExtractFolder, selectedProductVersion, selectedPatchNumber);
            if (InstallationTools.ServerSourceAdminClient)
            {
                // Cancelling the target path choice shows a warning and returns before cleanup, so
                // the extracted folder stays and no feedback is sent.
                if (!installationTools.SpecifyTargetSourceInstallPath())
                {
                    MessageBox.Show("Instalace přerušena uživatelem !", "Aktualizační služba Helios Fenix", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }
            }
            // The loop counts from 1 but indexes the 0-based configuration with databaseIndex - 1.
            // A backup runs only for databases whose backup flag is set.
            for (int databaseIndex = 1; databaseIndex <= databasesCount; databaseIndex++)
            {
                if (ConfigurationManager.IsSetBackupForDB(databaseIndex - 1))
                {
                    //{sessionsDirectory}//SAU//Zalohovani.NET//Zalohovani.exe -up -s[ServName]:[DBSesion] -p[LoginUser] -h[ServName]:[LoginPassword] -l[DatabaseFileName] -f[ZipCommand] -w1
                    fileName = Path.Combine(InstallationTools.InstalledProductTargetPathFenix, @"SAU\Zalohovani.NET\Zalohovani.exe");
                    string parameters = ConfigurationManager.GetBackupCommandLine(databaseIndex - 1);
                    string description = "Záloha databáze: " + ConfigurationManager.Configuration.databases[databaseIndex - 1].ODBC;
                    WatchedProcess processWatch = new WatchedProcess(fileName, parameters, description, LogFileRecord.LogProcessType.BackupDB);
                    processWatch.Run(ref output);
                }
            }
            // This result gates the database upgrades, the client configuration writes, the
            // success feedback and the restart.
            bool installationResult = installationTools.DoUpgrade();
            if (installationResult)
            {
                if (InstallationTools.ServerSourceAdminClient)
                {
                    // For a server-side admin client, the upgrade tool comes from the new target
                    // path. Upd.exe is renamed to Upd!.exe and Upd~.exe takes the name Upd.exe, so
                    // the tilde build runs the upgrades. The loop afterwards moves both back.
                    // File.Move throws if a destination name already exists.
                    fileName = Path.Combine(installationTools.newTargetSourceInstallPath, SystemSupport.GetProgramFilesAdminFolderName(installationTools.newTargetSourceInstallPath) + @"\PVT\Fenix\Upd\Upd");
                    File.Move(fileName + ".exe", fileName + "!.exe");
                    File.Move(fileName + "~.exe", fileName + ".exe");
                }
                else
                {
                    fileName = Path.Combine(InstallationTools.InstalledProductTargetPathFenix, @"Upd\Upd");
                }

                // Every configured database is upgraded, whether or not it was backed up, and
                // output is cleared before each run.
                for (int databaseIndex = 1; databaseIndex <= databasesCount; databaseIndex++)
                {
                    string parameters = ConfigurationManager.GetUpgradeCommandLineWithSession(databaseIndex - 1);
                    string description = "Upgrade databáze: " + ConfigurationManager.Configuration.databases[databaseIndex - 1].ODBC;
                    WatchedProcess processWatch = new WatchedProcess(fileName + ".exe", parameters, description, LogFileRecord.LogProcessType.UpgradeDB);
                    output = string.Empty;
                    processWatch.RunWithConsoleOutput(ref output);
                }
                if (InstallationTools.ServerSourceAdminClient)
                {
                    File.Move(fileName + ".exe", fileName + "~.exe");
                    File.Move(fileName + "!.exe", fileName + ".exe");
                }
            }
            ProcessWatch.AddProcessMessage("Odstraňování dočasných souborů ...", false);
            // The extracted folder is removed whether or not the upgrade succeeded.
            Directory.Delete(installPackageExtractFolder, true);
            ProcessWatch.AddProcessMessage("Odstraňování dočasných souborů.", true, true);
            ProcessWatch.SetWaitCursor();
            LoggingSupport.LockFilesInLogFolder();
            Repository repository = new Repository();
            // Licence IDs are read only after the upgrade, and the new version right after, so the
            // feedback reflects the state after installation.
            licenceIDs = repository.GetAllLicenceIDs();
            InstallationTools.ReadNewVersion();
            if (installationResult)
            {
                if (InstallationTools.ServerSourceAdminClient)
                {
                    // The client install configuration is written and then copied into the new
                    // target path read earlier.
                    ConfigurationManager.WriteClientInstallConfiguration();
                    ConfigurationManager.CopyClientInstallConfigurationToNewVersion(installationTools.newTargetSourceInstallPath);
                }
                output = string.Empty;
                LoggingSupport.LogMessageLevel logMessageLevel = LoggingSupport.GetCurrentLogMessageLevel(ref output);
                FeedbackSupport feedback = new FeedbackSupport(licenceIDs
                   , InstallBatchType.I
                   , InstallActionType.I
                   , logMessageLevel
                   , InstallationTools.originalVersion
                   , InstallationTools.newVersion
                   , output
                );
                feedback.SendInfoFeedback(TestMode);
            }
            else
            {
                output = "Instalace nebyla dokončena!";
                FeedbackSupport feedback = new FeedbackSupport(licenceIDs
                   , InstallBatchType.I
                   , InstallActionType.I
                   , CompletionStatusType.Unfinished
                   , InstallationTools.originalVersion
                   , InstallationTools.newVersion
                   , output
                );
                feedback.SendInfoFeedback(TestMode);
            }
            repository.TrySaveLogs(InstallBatchType.I);
            Thread.Sleep(500);
            ProcessWatch.SetDefaultCursor();
            frmResultLogView frm = new frmResultLogView();
            frm.ShowDialog();
            ProcessWatch.HideWindow();

            if (installationResult)
                SystemSupport.StartFenixExe();
        }


        /// <summary>
        ///  instalace klienta na zdroj
        /// </summary>
        private void DoInstallClientToSource()
        {
            // Needs no package file. installPackageFileName is handed to InstallationTools as it
            // is, and DoUpgradeAddSource does the work. Logs are saved on the client under batch
            // type C, and no feedback is sent.
            ProcessWatch.ShowWindow();
            ProcessWatch.SetWaitCursor();
            ProcessWatch.AddProcessMessage("Příprava instalace ...", false);
            InstallationTools.DetectMainProductInstallState();
            InstallationTools.ReadOriginalVersion();
            string installFilePathName = installPackageFileName;
            // A fixed 900 pause stands where the high-version procedure extracts its archive.
            Thread.Sleep(900);
            ProcessWatch.AddProcessMessage("Příprava instalace.", true, true);
            ProcessWatch.SetDefaultCursor();

            InstallationTools installationTools = new InstallationTools(installFilePathName, selectedProductVersion, selectedPatchNumber);
            bool installResult = installationTools.DoUpgradeAddSource();

            ProcessWatch.SetWaitCursor();
            LoggingSupport.LockFilesInLogFolder();
            Repository repository = new Repository();
            repository.TrySaveLogsOnClient(InstallBatchType.C);
            // The new version is read only after a successful add.
            if (installResult)
                InstallationTools.ReadNewVersion();
            Thread.Sleep(500);
            ProcessWatch.SetDefaultCursor();

            string output = string.Empty;
            licenceIDs = ConfigurationManager.getLicenceIDsFromClientInstallConfig();
            LoggingSupport.LogMessageLevel logMessageLevel;
            if (installResult)
            {
                output = string.Empty;
                logMessageLevel = LoggingSupport.GetCurrentLogMessageLevel(ref output);
            }
            else
            {
                // A failed add forces the Error level with a fixed text, so the log dialog always
                // opens in that case.
                logMessageLevel = LoggingSupport.LogMessageLevel.Error;
                output = "Instalace nebyla dokončena!";
            }
            if (logMessageLevel > LoggingSupport.LogMessageLevel.Information)
            {
                frmResultLogView frm = new frmResultLogView();
                frm.ShowDialog();
            }
            ProcessWatch.HideWindow();

            if (installResult)
                SystemSupport.StartFenixExe();
        }


        /// <summary>
        /// Returns true when the configuration loaded and lists at least one database, or when the
        /// SuppressConfigErrorWarning flag is set. Otherwise it logs a warning that matches the
        /// state and asks a yes/no question, and returns true only for Yes. A state not listed in
        /// the switch gets only the closing question.
        /// </summary>
        private bool evaluateConfigurationLoadnigState(InstallBatchType installBatchType, ConfigurationManager.ConfigurationLoadnigStateEnum configurationLoadnigState)
        {
            if (configurationLoadnigState == ConfigurationManager.ConfigurationLoadnigStateEnum.SuccessfullyLoaded
                && ConfigurationManager.Configuration.databases.Count() > 0)
                return true;
            if (SystemSupport.GetStringBoolRegistryValue(RegistryHive.LocalMachine, _HKLMRegKeyInstalUpdateService, "SuppressConfigErrorWarning", false))
                return true;
            bool result = false;
            string messageText = string.Empty;
            switch (configurationLoadnigState)
            {
                case ConfigurationManager.ConfigurationLoadnigStateEnum.SuccessfullyLoaded:
                    // Each message puts a no-break space, passed through the {0} and {1} slots,
                    // before its final punctuation.
                    messageText = string.Format(@"V konfiguraci pro Automatické aktualizace HELIOS Fenix nebyly nalezeny žádné odkazy na připojení k databázi{0}! Zajistěte co nejdříve uložení odkazů na používané databáze prostřednictvím modulu Správa aplikací a uživatelů{1}!", '\u00A0', '\u00A0');
                    LoggingSupport.WriteLog(messageText, LoggingSupport.LogMessageLevel.Warning);
                    break;
                case ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileNotExists:
                    messageText = string.Format(@"Soubor konfigurace pro Automatické aktualizace HELIOS Fenix nebyl nalezen{0}! Zajistěte co nejdříve uložení odkazů na používané databáze prostřednictvím modulu Správa aplikací a uživatelů{1}!", '\u00A0', '\u00A0');
                    LoggingSupport.WriteLog(messageText, LoggingSupport.LogMessageLevel.Warning);
                    break;
                case ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileLoadingError:
                    messageText = string.Format(@"Soubor konfigurace pro Automatické aktualizace HELIOS Fenix se nepodařilo načíst{0}! Kontaktujte podporu, případně se můžete pokusit o opakované uložení odkazů na používané databáze prostřednictvím modulu Správa aplikací a uživatelů{1}!", '\u00A0', '\u00A0');
                    LoggingSupport.WriteLog(messageText, LoggingSupport.LogMessageLevel.Warning);
                    break;
                case ConfigurationManager.ConfigurationLoadnigStateEnum.ConfigFileFolderNotAvailable:
                    messageText = string.Format(@"Adresář pro umístění souboru konfigurace pro Automatické aktualizace HELIOS Fenix není dostupný{0}! Kontaktujte podporu, případně se můžete pokusit o opakované uložení odkazů na používané databáze prostřednictvím modulu Správa aplikací a uživatelů{1}!", '\u00A0', '\u00A0');
                    LoggingSupport.WriteLog(messageText, LoggingSupport.LogMessageLevel.Warning);
                    break;
            }
            if (installBatchType == InstallBatchType.I)
            {
                messageText += string.Format("{0}V této situaci není doporučeno pokračovat v instalačním procesu, protože žádná používaná databáze nebude převedena na novou verzi produktu{1}!", Environment.NewLine + Environment.NewLine, '\u00A0');
            }
            messageText += string.Format(@"{0}Přejete si i přesto pokračovat v instalaci{1}?", Environment.NewLine + Environment.NewLine, '\u00A0');
            // Button2 makes No the default, so pressing Enter stops the installation.
            if (MessageBox.Show(messageText, "Aktualizační služba HELIOS Fenix", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
            {
                result = true;
            }
            return result;
        }


        /// <summary>
        /// Passed to WriteClientInstallParam when a BIN package exists. PackageFilePath then holds
        /// the link returned by GetBINPackageLink.
        /// </summary>
        public struct InstalPackageParams
        {
            public string PackageFilePath;
            public string ProductVersion;
            public string PatchNumber;
        }
    }
}
