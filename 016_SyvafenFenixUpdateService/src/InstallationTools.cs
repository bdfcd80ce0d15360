/*
 * Upgrades a locally installed main product and its companion Windows Installer products, and can
 * also build a shared administrative image of it. DetectMainProductInstallState fills static state
 * first: the install path, its drive type and whether the machine runs from a shared source.
 * DoUpgrade then reads every product's state, removes the old versions and installs the new
 * packages. Each removal or install runs on a BackgroundWorker while the calling thread pumps
 * Windows Forms messages. GetMsiPackageName, GetInstallCommandLine and GetProductTitle map a
 * product code to its package file, its installer properties and its log and progress texts. The
 * version helpers read the product version from an encoded info file, with the MSI product
 * property as a fallback.
 */
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.DirectoryServices;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Serialization;
using WindowsInstaller;
using Microsoft.Web.Administration;
using Syvafen.Fenix.TechTools;
using Application = System.Windows.Forms.Application;


namespace Syvafen.Fenix.UpdateService
{
    /// <summary>
    /// Mixes static state with per-instance state. The static members come from
    /// DetectMainProductInstallState and are read by every instance, so detection must run before
    /// an instance decides between an administrative upgrade and a client one. Per-instance fields
    /// hold the detected state of each companion product between ReadCurrentInstallState,
    /// DoRemoveProducts and DoInstallProducts.
    /// </summary>
    class InstallationTools
    {
        /// <summary>
        /// Key under HKEY_LOCAL_MACHINE whose MajorVersion value IsIIS7AndAbove reads to choose
        /// between the Microsoft.Web.Administration lookup and the IIS6 directory-services lookup
        /// of application pools.
        /// </summary>
        private static string _iisRegKey = "Software\\Microsoft\\InetStp";
        /// <summary>
        /// Parent key under HKEY_CURRENT_USER. ensureNSISRegKeyInstall only opens it and never
        /// creates it, so the key must already exist before the NSIS subkey can be added.
        /// </summary>
        private static string _FenixRegKeySpol = @"Software\VELTETRA\Fenix\!Spol";
        private static string _NSISRegKeyInstall = @"Software\VELTETRA\Fenix\!Spol\NSIS";

        /// <summary>
        /// Base folder of the install packages. In normal mode the package paths are built beneath
        /// it as Install\&lt;product folder&gt;. In client mode DoUpgradeAddSource first rewrites
        /// it to an absolute folder that holds the package folders directly.
        /// </summary>
        private string installPackageFilePath;
        /// <summary>
        /// Set only by DoUpgradeAddSource. When true, the admin-image branch is skipped,
        /// source-installed components count as installed, and package paths and command lines take
        /// their client form.
        /// </summary>
        private bool clientInstallMode;

        /// <summary>
        /// Result of the last DetectMainProductInstallState call. Together with the drive type it
        /// decides ServerSourceAdminClient: only the Source state on a Fixed drive counts.
        /// </summary>
        private static MsiInstallState MainProductInstallState = MsiInstallState.Unknown;
        /// <summary>
        /// Folder of the main product's executable component, or empty when the product is not
        /// found or detection failed. WriteRegistryInstallPathForPatch and GetActualFenixVersion
        /// read it, and DoUpgradeAddSource replaces it with the client target after a successful
        /// upgrade.
        /// </summary>
        public static string InstalledProductTargetPathFenix { get; private set; } = "";
        /// <summary>
        /// Stays empty until DoUpgradeToSource finishes. Once it is set, GetActualFenixVersion
        /// reads the version from this new image instead of from the old install.
        /// </summary>
        public static string newInstalledProductTargetPathFenix { get; private set; } = "";
        private static DriveType InstalledProductTargetPathDriveType = DriveType.Unknown;
        /// <summary>
        /// True when the main product is registered as run-from-source and its path is on a fixed
        /// local drive. In that case DoUpgrade, unless it runs in client mode, builds an
        /// administrative image instead of upgrading in place.
        /// </summary>
        public static bool ServerSourceAdminClient { get; private set; } = false;

        private bool ProductFenixIsInstalled;
        /// <summary>
        /// Selects which of the three texts GetProductTitle returns for a product: the bare title,
        /// the removal label or the installation label.
        /// </summary>
        private enum ProductTitleFigure { SimplyTitle, RemoveLabel, InstallLabel }
        /// <summary>
        /// The product and component codes are kept without braces. Every Windows Installer call
        /// wraps them in "{" and "}" itself, so a value stored here with braces would end up
        /// doubled.
        /// </summary>
        internal const string FenixProductCode                      = "AE81B074-5F28-11D5-BC42-005004693E0C";
        internal const string FenixExeComponentId                   = "402034D7-6DE1-11D4-81FE-0050042E75FF";
        internal const string FenixDesktopShortcutComponentId       = "A2F9BDED-ADD5-4193-9D14-BC521C3E40A6";
        internal const string FenixStartMenuShortcutComponentId     = "B3B92CB0-4401-42F5-A50A-5DB171A36253";
        internal const string FenixBackupToolsComponentId           = "3674C00A-75E1-40CD-89D0-E238002747E2";
        /// <summary>
        /// Filled by ReadCurrentInstallState only when the main product is installed.
        /// GetInstallCommandLine turns every false flag into a property that switches the matching
        /// feature off, so the new version keeps the user's earlier shortcut and backup-tools
        /// choices.
        /// </summary>
        private bool FenixDesktopShortcutInstalled;
        private bool FenixStartMenuShortcutInstalled;
        private bool FenixBackupToolsInstalled;

        /// <summary>
        /// Shared parent folder for the four IDM-related packages, both in the normal package tree
        /// and in the copy made for the administrative image.
        /// </summary>
        private const string rootIdmFolderName = @"Identity_Management";

        private const string HeliosAdministraceProductCode         = "A131E4CF-6345-4580-88E6-31B9CCB3E411";
        private const string SyvafenIdmClientExeComponentId          = "C2359504-C2EB-429D-8A8B-87A40BDBFE88";
        private bool ProductIdmIsInstalled;
        /// <summary>
        /// Passed by ref into IsProductInstalled, which clears it to empty when the product is not
        /// found.
        /// </summary>
        private string InstalledProductTargetPathIDM;
        /// <summary>
        /// Copied from the installed flag, so a companion product is reinstalled only if it was
        /// installed before. DoRemoveProductNonFatal clears it when removing the old version fails,
        /// and then no install is tried for that product.
        /// </summary>
        private bool DoInstallProductIdm;
        private const string heliosAdministraceFolderName = @"HELIOS_Administrace";
        //
        private bool ProductWebIdmIsInstalled;
        private string InstalledProductTargetPathWebIDM;
        private const string SyvafenWebIdmProductCode = "B4ABF863-0004-4899-81FD-2947BAB162BB";
        private const string SyvafenWebIdmBinComponentId = "E9F57A8D-B4A8-4AFA-B10D-F67005C6D056";
        private const string SyvafenWebIdmAppName = "WebIDM";
        /// <summary>
        /// Application pool found in IIS for the installed web application. GetInstallCommandLine
        /// passes it as TARGETAPPPOOL, so the new version lands in the same pool; "DefaultAppPool"
        /// is used when the lookup finds nothing or fails.
        /// </summary>
        private string SyvafenWebIdmTargetAppPool;
        private bool DoInstallProductWebIdm;
        private const string syvafenWebIdmFolderName = @"WebIDM";

        private bool ProductWsIdmIsInstalled;
        private string InstalledProductTargetPathWsIDM;
        private const string SyvafenWsIdmProductCode = "0B4A2C9A-DBB9-4ACF-BBC5-8EF1F68A289C";
        private const string SyvafenWsIdmBinComponentId = "1964CDD7-C432-4C93-B1D5-371399BF32ED";
        private const string SyvafenWsIdmAppName = "WsIDM";
        private string SyvafenWsIdmTargetAppPool;
        private bool DoInstallProductWsIdm;
        private const string syvafenWsIdmFolderName = @"WsIDM";

        private bool ProductWsKzrIsInstalled;
        private string InstalledProductTargetPathWsKzr;
        private const string SyvafenWsKzrProductCode = "376E75D2-3C8F-4BD6-9F92-1957EAD85624";
        private const string SyvafenWsKzrBinComponentId = "D9C717D5-A487-4930-93F9-FBBD1CB41C07";
        private const string SyvafenWsKzrAppName = "WsKzr";
        private string SyvafenWsKzrTargetAppPool;
        private bool DoInstallProductWsKzr;
        private const string syvafenWsKzrFolderName = "WsKZR";

        private bool ProductPohBanPokIsInstalled;
        private string InstalledProductTargetPathPohBanPok;
        private const string PohBanPokProductCode = "44352E97-8CC6-4A2E-B5B5-77105DD79086";
        private const string PohBanPokAssemblyComponentId = "9D8DBBD0-73B0-45E1-A2D1-CE7ABD865E7D";
        /// <summary>
        /// Unlike the other companion flags, this one is set from a version comparison. The package
        /// is reinstalled only when it is newer than the installed product, or when its version
        /// cannot be read from the package file name.
        /// </summary>
        private bool DoInstallProductPohBanPok;
        const string PohBanPokFolderName = @"Vazba_Poh-Ban-Pok";

        /// <summary>
        /// Progress counters driven by _OnExternalUI from installer progress messages.
        /// TotalProgress is the bar's maximum after a reset and ActualProgress accumulates the
        /// reported steps. InProcess and DeadRunCounter are reset at the start of each external-UI
        /// install or uninstall.
        /// </summary>
        private int TotalProgress;
        private int ActualProgress;
        private int ActualStep;
        private bool InProcess;
        private int DeadRunCounter;
        /// <summary>
        /// Number of idle DeadFakeProcess calls tolerated before the bar is pushed forward
        /// artificially.
        /// </summary>
        private const int DeadRunMax = 10;
        /// <summary>
        /// Fraction of TotalProgress added per artificial step. For a total of 2000 ticks, one step
        /// adds (int)(2000 * 0.05) = 100.
        /// </summary>
        private const double ProcFakeStep = 0.05;

        /// <summary>
        /// Chosen by the user in SpecifyTargetSourceInstallPath. It becomes TARGETDIR of the
        /// administrative install and the root into which the companion packages are copied; an
        /// empty value means the dialog was cancelled.
        /// </summary>
        public string newTargetSourceInstallPath { get; private set; } = "";
        /// <summary>
        /// Filled by ReadOriginalVersion and ReadNewVersion, which call the same reader. They
        /// differ only in when they are called relative to the upgrade.
        /// </summary>
        public static string originalVersion { get; private set; }
        public static string newVersion { get; private set; }

        /// <summary>
        /// Kept only to be written, together with the relative package path, into the client
        /// install configuration by DoUpgradeToSource.
        /// </summary>
        private string selectedProductVersion;
        private string selectedPatchNumber;

        /// <summary>
        /// A new worker is created for each background install or uninstall. Only one runs at a
        /// time, because the starting method waits until IsBusy is false.
        /// </summary>
        private BackgroundWorker BWInstall;
        /// <summary>
        /// Shared between the RunWorkerCompleted handler, which fills it, and the waiting method,
        /// which reads it after the worker finishes.
        /// </summary>
        private InstallOnBackgroundResult InstallResult;

        /// <summary>
        /// Used for upgrades. The package folder is needed by GetMsiPackageName, and the product
        /// version and patch number are needed when DoUpgradeToSource writes the client
        /// configuration.
        /// </summary>
        public InstallationTools(string InstallPackageFilePath, string SelectedProductVersion, string SelectedPatchNumber)
        {
            this.installPackageFilePath = InstallPackageFilePath;
            this.selectedProductVersion = SelectedProductVersion;
            this.selectedPatchNumber = SelectedPatchNumber;
        }

        /// <summary>
        /// Leaves installPackageFilePath null, so any member that builds package paths needs the
        /// other constructor.
        /// </summary>
        public InstallationTools()
        {
        }

        #region detekce stavu instalace hlavního produktu
        /// <summary>
        /// Detekuje stav instalace hlavního produktu a vyplní veřejné vlastnosti: InstalledProductTargetPathFenix, ServerSourceAdminClient
        /// </summary>
        public static void DetectMainProductInstallState()
        {
            // Any failure here, including a DriveInfo error on an unusual root, leaves an empty
            // path. The drive type and ServerSourceAdminClient keep their earlier values in that
            // case.
            try
            {
                string targetPath = string.Empty;
                // The target path starts empty and is overwritten by DetectProductInstallState in
                // every branch, including its own failure branch.
                MainProductInstallState = DetectProductInstallState(FenixProductCode, FenixExeComponentId, ref targetPath);
                InstalledProductTargetPathFenix = targetPath;
                if (InstalledProductTargetPathFenix == string.Empty)
                {
                    InstalledProductTargetPathDriveType = DriveType.Unknown;
                    ServerSourceAdminClient = false;
                }
                else
                {
                    // A UNC path such as \\server\share\app is classed as Network without querying
                    // DriveInfo, which only accepts a drive letter or root.
                    if (InstalledProductTargetPathFenix.StartsWith(@"\\"))
                        InstalledProductTargetPathDriveType = DriveType.Network;
                    else
                    {
                        // For "C:\Programs\App\Bin" the root is "C:\", and DriveInfo reports
                        // Fixed, Removable, Network and so on. A mapped network drive reports
                        // Network, so it never counts as a source client.
                        string rootPath = Path.GetPathRoot(InstalledProductTargetPathFenix);
                        DriveInfo driveInfo = new DriveInfo(rootPath);
                        InstalledProductTargetPathDriveType = driveInfo.DriveType;
                    }

                    //Pokud je produkt nainstalován ze zdroje a je instalován na pevném disku, jedná se o klient
                    ServerSourceAdminClient = (MainProductInstallState == MsiInstallState.Source && InstalledProductTargetPathDriveType == DriveType.Fixed) ? true : false;
                    // On a detected source client, the stored client install configuration is
                    // reset before any upgrade decision reads it.
                    if (ServerSourceAdminClient)
                    {
                        ConfigurationManager.ResetClientInstallConfiguration();
                    }
                }
            }
            catch (Exception ex)
            {
                // The product title is looked up by code only for the log text; the message names
                // the failing method for diagnosis.
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o načtení parametrů instalace předchozí verze produktu \"" + GetProductTitle(FenixProductCode, ProductTitleFigure.SimplyTitle) + "\"!");
                errorReport.AppendLine("\tMetoda: \"" + MethodBase.GetCurrentMethod().DeclaringType.Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                InstalledProductTargetPathFenix = string.Empty;
            }
        }

        /// <summary>
        /// Vyhledá instalaci produktu pomocí Windows Installer Service a vrací stav instalce a případně cestu k cílovému adresáři ve kterém je produkt instalován.
        /// </summary>
        /// <param name="ProductCode">Kód produktu.</param>
        /// <param name="RootComponentId">Kód komponenty, ve které 
        /// je uložena cesta k instalační složce.</param>
        /// <param name="RootComponentInstallPath">Cesta k instalační složce, kterou zjistíme pomocí GUID kódu komponenty.</param>
        /// <returns></returns>
        internal static MsiInstallState DetectProductInstallState(string ProductCode, string RootComponentId, ref string RootComponentInstallPath)
        {
            // The length is in/out for MsiGetComponentPath: it goes in as the buffer capacity, 260
            // characters, and comes back as the length of the path written into the preallocated
            // string.
            uint msiPathLen = 260;
            string msiPath = new string(' ', 260);

            try
            {
                // The returned state is passed to the caller unchanged. The path is filled
                // whenever a length comes back, whatever the state is, unlike IsProductInstalled,
                // which filters by state.
                MsiInstallState innerMsiInstallState = MsiInterop.MsiGetComponentPath("{" + ProductCode + "}", "{" + RootComponentId + "}", msiPath, ref msiPathLen);
                if (msiPathLen != 0)
                {
                    // The component path points at the key file, so the folder is taken from it.
                    // For "C:\App\Bin\app.exe" with length 18, the result is "C:\App\Bin".
                    RootComponentInstallPath = Path.GetDirectoryName(msiPath.Substring(0, (int)msiPathLen));
                }
                else
                {
                    RootComponentInstallPath = string.Empty;
                }
                return innerMsiInstallState;
            }
            catch
            {
                RootComponentInstallPath = string.Empty;
                return MsiInstallState.Unknown;
            }
        }
        #endregion
        #region původní postup - hledání adresáře pro aktualizaci (obě metody logiku dělají stejnou záležitost, lišejí se v implementaci)
        /// <summary>
        /// Načte stav instalace vychozího produktu. V případě, že produkt je nainstalován, načte cestu k jeho instalaci (InstalledProductTargetPath).
        /// </summary>
        /// <param name="AcceptSourceInstall">
        /// Určuje zda se mají znovu instalovat komponenty, které jsou deklarované jako instalované
        /// ze zdroje a zdroj je k dispozici.
        /// </param>
        protected void ReadMainProductInstallState(bool AcceptSourceInstall)
        {
            // Instance counterpart of DetectMainProductInstallState. It fills the instance's
            // installed flag and the shared path through IsProductInstalled, which decides by
            // install state and by AcceptSourceInstall.
            try
            {
                string targetPath = string.Empty;
                // When the product is not accepted, IsProductInstalled sets the path to empty, so
                // the static path property is cleared here too.
                ProductFenixIsInstalled = IsProductInstalled(FenixProductCode, FenixExeComponentId, ref targetPath, AcceptSourceInstall);
                InstalledProductTargetPathFenix = targetPath;
            }
            catch (Exception ex)
            {
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o načtení cesty k instalaci předchozí verze produktu \"" + GetProductTitle(FenixProductCode, ProductTitleFigure.SimplyTitle) + "\"!");
                errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                ProductFenixIsInstalled = false;
                InstalledProductTargetPathFenix = string.Empty;
            }
        }
        #endregion
        #region Nová metoda 2.4 - ukládání cesty instalace pro patch

        /// <summary>
        /// Writes the detected install folder into both InstallDir and InstallDirBin under the NSIS
        /// key in HKEY_CURRENT_USER. It relies on InstalledProductTargetPathFenix having been
        /// filled before, and returns false when the key cannot be ensured or the write fails.
        /// </summary>
        public static bool WriteRegistryInstallPathForPatch()
        {
            // Creating a missing NSIS subkey is a separate step, because opening a missing key for
            // writing gives no key to write into.
            if (!ensureNSISRegKeyInstall())
                return false;
            try
            {
                // Opened writable. The using block releases the handle even when SetValue throws.
                using (RegistryKey NSISRegKey = Registry.CurrentUser.OpenSubKey(_NSISRegKeyInstall, true))
                {
                    // Both values get the same folder; an empty path is written as an empty
                    // string.
                    NSISRegKey.SetValue("InstallDir", InstalledProductTargetPathFenix);
                    NSISRegKey.SetValue("InstallDirBin", InstalledProductTargetPathFenix);
                }
                return true;
            }
            catch (Exception ex)
            {
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o zápis instalačních cest do systémového registru do: \"HKEY_CURRENT_USER\\SOFTWARE\\VELTETRA\\Fenix\\!Spol\\NSIS\"" + '\u00A0' + "!");
                errorReport.AppendLine("\tMetoda: \"" + MethodBase.GetCurrentMethod().DeclaringType.Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }
        /// <summary>
        /// Zajišťuje přítomnost klíče NSIS ve ":\\SOFTWARE\\VELTETRA\\Fenix\\!Spol" ve volbě HKEY_CURRENT_USER
        /// </summary>
        /// <returns></returns>
        private static bool ensureNSISRegKeyInstall()
        {
            try
            {
                // When the parent key does not exist, OpenSubKey returns null and the next line
                // throws. The catch below logs it and the method returns false.
                using (RegistryKey fenixSpolRegKey = Registry.CurrentUser.OpenSubKey(_FenixRegKeySpol, true))
                {
                    // Checks for an existing subkey by exact name with Linq Contains over the
                    // subkey names. CreateSubKey would also open an existing key, but this keeps
                    // creation to the case where the key is absent.
                    var subkeyNames = fenixSpolRegKey.GetSubKeyNames();
                    var containsNSIS = subkeyNames.Contains("NSIS");
                    if (!containsNSIS)
                    {
                        fenixSpolRegKey.CreateSubKey("NSIS");
                    }
                }
                return true;
            }
            catch (Exception ex)
            {
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o ověření nebo založení klíče \"HKEY_CURRENT_USER\\SOFTWARE\\VELTETRA\\Fenix\\!Spol\\NSIS\" v systémovém registru" + '\u00A0' + "!");
                errorReport.AppendLine("\tMetoda: \"" + MethodBase.GetCurrentMethod().DeclaringType.Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        #endregion
        #region provádění aktualizace a dalších úloh se sadou

        /// <summary>
        /// Na základě stavu instalace předchozí verze provede odinstalaci předchozí verze a instalaci nové verze,
        /// případne jen instalaci nové verze.
        /// </summary>
        /// <returns>Vrací true, pokud aktualizace proběhne úspěšně.</returns>
        public bool DoUpgrade()
        {
            // A source client that is not in client mode gets a new administrative image instead
            // of an in-place upgrade. In that branch the companion products are only copied, not
            // removed or reinstalled.
            if (ServerSourceAdminClient && !clientInstallMode)
                return DoUpgradeToSource();

            ProcessWatch.SetWaitCursor();
            ProcessWatch.AddProcessMessage("Vyhledávání instalace předchozí verze ...", false, false);
            // Source-installed components count as installed in client mode and on a source
            // client. Elsewhere only local or default installs count.
            bool acceptSourceInstall = (ServerSourceAdminClient || clientInstallMode);
            // The wait cursor is shown only around detection. Each removal and install step later
            // sets and restores its own cursor.
            bool readed = this.ReadCurrentInstallState(acceptSourceInstall);
            ProcessWatch.SetDefaultCursor();

            // The detection failure is already logged by ReadCurrentInstallState, so the method
            // only stops here without touching any product.
            if (!readed)
                return false;
            ProcessWatch.AddProcessMessage("Vyhledávání instalace předchozí verze.", true, true);

            // Removal must finish before installation. A failure to remove the main product, or a
            // failing POH-BAN-POK step, stops the whole upgrade before anything new is installed.
            if (!DoRemoveProducts())
                return false;
            if (!DoInstallProducts())
                return false;
            return true;
        }

        /// <summary>
        /// Nechá uživatele vybrat cílový adresář pro vznikající sdílenou instalaci.
        /// </summary>
        /// <returns></returns>
        public bool SpecifyTargetSourceInstallPath()
        {
            // Opens the folder dialog near the current install by resolving three parent steps
            // against the installed path as a URI and turning the result back into a local path.
            // Because the path has no trailing separator, URI resolution treats its last segment
            // as a file name when going up.
            Uri productRootpath = new Uri(new Uri(InstalledProductTargetPathFenix), @"..\..\..");
            string initialPath = productRootpath.LocalPath;
            // An empty result means the dialog was cancelled, and DoUpgradeToSource depends on
            // this being non-empty before it runs.
            newTargetSourceInstallPath = SystemSupport.ShowFolderBrowserDialog(initialPath, true, @"Zvolte složku pro umístění síťové instalace nové verze produktu ...");
            return (newTargetSourceInstallPath != string.Empty);
        }

        /// <summary>
        /// Na základě stavu instalace předchozí verze provede odinstalaci předchozí verze a instalaci nové verze,
        /// případně jen instalaci nové verze.
        /// </summary>
        /// <returns>Vrací true, pokud aktualizace proběhne úspěšně.</returns>
        private bool DoUpgradeToSource()
        {
            ProcessWatch.SetWaitCursor();
            WatchedProcess wp = new WatchedProcess();
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.InstallLabel), false, false);
            // GetInstallCommandLine adds ACTION=ADMIN and TARGETDIR for this call, because
            // ServerSourceAdminClient is set and client mode is off, so the installer builds an
            // image in the chosen folder instead of changing this machine.
            bool res = DoInstallNewVersionOnBackground(FenixProductCode);
            // The half-second pause after each installer run gives the progress UI time to show
            // the finished state before the next message.
            wp.WaitForAsyncPause(500);
            ProcessWatch.SetDefaultCursor();
            if (!res)
                return false;
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.InstallLabel), true, true);

            // The new image location is stored relative to the current install folder. For a
            // current folder "C:\A\B\Bin" and a target "C:\A\New", the URI relative path "../New"
            // becomes "..\New" after the separator replacement.
            Uri productRootpath = new Uri(InstalledProductTargetPathFenix);
            string targetRelativePath = productRootpath.MakeRelativeUri(new Uri(newTargetSourceInstallPath)).OriginalString;
            targetRelativePath = targetRelativePath.Replace('/', '\\');

            // Saves the relative path with the selected version and patch number as the client's
            // new-version parameters. DoUpgradeAddSource resolves a relative
            // installPackageFilePath against InstalledProductTargetPathFenix in the same way.
            ConfigurationManager.WriteClientInstallParam(new UpdateService.InstalPackageParams()
            {
                PackageFilePath = targetRelativePath,
                ProductVersion = this.selectedProductVersion,
                PatchNumber = this.selectedPatchNumber
            }, ConfigurationManager.ClientInstallConfigParamEnum.NewVersion);
            // Package copying is best effort. A package that fails to copy is only logged as a
            // warning, and the upgrade still reports success.
            copyInstallPackagesToSource();
            // The administrative image places the product under the admin Program Files folder
            // name of the target, followed by VELTETRA\Fenix. The version is read from there
            // afterwards.
            newInstalledProductTargetPathFenix = Path.Combine(newTargetSourceInstallPath, (SystemSupport.GetProgramFilesAdminFolderName(newTargetSourceInstallPath) + @"\PVT\Fenix"));

            return true;
        }

        /// <summary>
        /// Copies each companion package into the administrative image. The four IDM-related
        /// products go under the shared IDM folder, and the POH-BAN-POK package goes directly under
        /// the image root.
        /// </summary>
        private void copyInstallPackagesToSource()
        {
            copyInstallPackageToSource(HeliosAdministraceProductCode, heliosAdministraceFolderName, rootIdmFolderName);
            copyInstallPackageToSource(SyvafenWebIdmProductCode, syvafenWebIdmFolderName, rootIdmFolderName);
            copyInstallPackageToSource(SyvafenWsIdmProductCode, syvafenWsIdmFolderName, rootIdmFolderName);
            copyInstallPackageToSource(SyvafenWsKzrProductCode, syvafenWsKzrFolderName, rootIdmFolderName);
            copyInstallPackageToSource(PohBanPokProductCode, PohBanPokFolderName);
        }

        /// <summary>
        /// An empty rootProductFolderName makes the first Path.Combine return
        /// newTargetSourceInstallPath unchanged. For "D:\Image" with root and product folders the
        /// target is "D:\Image\Identity_Management\WebIDM\&lt;package file&gt;".
        /// </summary>
        private void copyInstallPackageToSource(string ProductCode, string ProductFolderName, string rootProductFolderName = "")
        {
            string packageFileName = string.Empty;
            string targetFilePath = string.Empty;
            try
            {
                packageFileName = GetMsiPackageName(ProductCode);
                // Each folder level is created only if missing, so repeated runs reuse existing
                // folders.
                targetFilePath = Path.Combine(newTargetSourceInstallPath, rootProductFolderName);
                if (!Directory.Exists(targetFilePath))
                    Directory.CreateDirectory(targetFilePath);
                targetFilePath = Path.Combine(targetFilePath, ProductFolderName);
                if (!Directory.Exists(targetFilePath))
                    Directory.CreateDirectory(targetFilePath);
                targetFilePath = Path.Combine(targetFilePath, Path.GetFileName(packageFileName));
                // File.Copy without the overwrite flag throws when the target file already exists.
                // It also throws on an empty package name, which GetMsiPackageName returns when no
                // package is found. Both cases end in the warning below.
                File.Copy(packageFileName, targetFilePath);
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("Chyba při kopírování instalačního balíčku \"" + targetFilePath + "\" do úložiště pro síťovou instalaci! Zkontrolujte úložiště, produkt nemusí být k dispozici!" + "\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Warning);
            }
        }

        /// <summary>
        /// Metoda provede aktualizace a doplnění instalační sady na základě volby administrace.
        /// Doplňuje volbu instalace, aby instalace proběhla pouze do adresáře se sdílenou instalací.
        /// </summary>
        /// <returns>Vrací true, pokud aktualizace proběhne úspěšně.</returns>
        public bool DoUpgradeAddSource()
        {
            // Turns the configured package path into an absolute folder by resolving it against
            // the current install path. A relative value such as "..\New" written by
            // DoUpgradeToSource thus points back at the image.
            Uri path2 = new Uri(new Uri(InstalledProductTargetPathFenix), installPackageFilePath);
            installPackageFilePath = path2.LocalPath;
            // Set before DoUpgrade so that it skips the admin-image branch, accepts source
            // installs and uses the client package layout and command line.
            clientInstallMode = true;
            if (DoUpgrade())
            {
                // Only after success is the static install path moved to the product folder inside
                // the image, so the following version read and registry write use the new
                // location.
                InstalledProductTargetPathFenix = Path.Combine(installPackageFilePath, (SystemSupport.GetProgramFilesAdminFolderName(installPackageFilePath) + @"\PVT\Fenix\"));
                return true;
            }
            return false;
        }

        /// <summary>
        /// Načte stav instalace všech produktů součásti aktuálně distribuované verze.
        /// </summary>
        /// <param name="AcceptSourceInstall">
        /// Určuje zda se mají znovu instalovat komponenty, které jsou deklarované jako instalované
        /// ze zdroje a zdroj je k dispozici.
        /// </param>
        /// <returns>Návratová hodnota určuje zda se povedlo teoreticky zjistit intalaci.</returns>
        private bool ReadCurrentInstallState(bool AcceptSourceInstall)
        {
            // Records which product is being read, so that the error report names the product
            // whose lookup threw.
            string currentProductCode = string.Empty;
            try
            {
                ReadMainProductInstallState(AcceptSourceInstall);
                currentProductCode = FenixProductCode;
                // Shortcut and backup-tool states are read only when the main product is
                // installed. Otherwise they stay false, and GetInstallCommandLine turns all of
                // them off.
                if(ProductFenixIsInstalled)
                {
                    //Určení stavu instalace odkazů na plochu a ve startovací nabídce
                    string dummy = string.Empty;
                    FenixDesktopShortcutInstalled = IsProductInstalled(FenixProductCode, FenixDesktopShortcutComponentId, ref dummy, AcceptSourceInstall);
                    dummy = string.Empty;
                    FenixStartMenuShortcutInstalled = IsProductInstalled(FenixProductCode, FenixStartMenuShortcutComponentId, ref dummy, AcceptSourceInstall);
                    dummy = string.Empty;
                    FenixBackupToolsInstalled = IsProductInstalled(FenixProductCode, FenixBackupToolsComponentId, ref dummy, AcceptSourceInstall);
                }

                currentProductCode = HeliosAdministraceProductCode;
                ProductIdmIsInstalled = IsProductInstalled(HeliosAdministraceProductCode, SyvafenIdmClientExeComponentId, ref InstalledProductTargetPathIDM, AcceptSourceInstall);
                // Reinstall is planned only for products that were installed. A companion product
                // that is absent stays absent after the upgrade.
                DoInstallProductIdm = ProductIdmIsInstalled;

                currentProductCode = SyvafenWebIdmProductCode;
                ProductWebIdmIsInstalled = IsProductInstalled(SyvafenWebIdmProductCode, SyvafenWebIdmBinComponentId, ref InstalledProductTargetPathWebIDM, AcceptSourceInstall);
                DoInstallProductWebIdm = ProductWebIdmIsInstalled;
                if (ProductWebIdmIsInstalled)
                {
                    // The pool is looked up only for installed web products, so the TARGETAPPPOOL
                    // value of an uninstalled one keeps its earlier value, null for a new
                    // instance.
                    SyvafenWebIdmTargetAppPool = GetWebAppTargetAppPool(SyvafenWebIdmAppName, SyvafenWebIdmProductCode, "DefaultAppPool");
                }

                currentProductCode = SyvafenWsIdmProductCode;
                ProductWsIdmIsInstalled = IsProductInstalled(SyvafenWsIdmProductCode, SyvafenWsIdmBinComponentId, ref InstalledProductTargetPathWsIDM, AcceptSourceInstall);
                DoInstallProductWsIdm = ProductWsIdmIsInstalled;
                if (ProductWsIdmIsInstalled)
                {
                    SyvafenWsIdmTargetAppPool = GetWebAppTargetAppPool(SyvafenWsIdmAppName, SyvafenWsIdmProductCode, "DefaultAppPool");
                }

                currentProductCode = SyvafenWsKzrProductCode;
                ProductWsKzrIsInstalled = IsProductInstalled(SyvafenWsKzrProductCode, SyvafenWsKzrBinComponentId, ref InstalledProductTargetPathWsKzr, AcceptSourceInstall);
                DoInstallProductWsKzr = ProductWsKzrIsInstalled;
                if (ProductWsKzrIsInstalled)
                {
                    SyvafenWsKzrTargetAppPool = GetWebAppTargetAppPool(SyvafenWsKzrAppName, SyvafenWsKzrProductCode, "DefaultAppPool");
                }

                currentProductCode = PohBanPokProductCode;
                ProductPohBanPokIsInstalled = IsProductInstalled(PohBanPokProductCode, PohBanPokAssemblyComponentId, ref InstalledProductTargetPathPohBanPok, AcceptSourceInstall);
                if(ProductPohBanPokIsInstalled)
                {
                    // Compares the version parsed from the new package's file name with the
                    // installed product's VersionString.
                    Version currentPackageVersion = GetMsiFileVersionValue(GetMsiPackageName(PohBanPokProductCode));
                    Version installedVersion = GetProductVersionValue(PohBanPokProductCode);
                    // A package name without a readable version forces reinstallation. If only the
                    // installed version is unreadable (null), Version.CompareTo(null) is positive,
                    // so reinstallation is chosen too.
                    if (currentPackageVersion == null)
                        DoInstallProductPohBanPok = true;
                    else
                        DoInstallProductPohBanPok = (currentPackageVersion.CompareTo(installedVersion) > 0);
                }

                return true;
            }

            catch (Exception ex)
            {
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při zjišťování stavu instalace původní verze produktu \"" + GetProductTitle(currentProductCode, ProductTitleFigure.SimplyTitle) + "\"!");
                errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        /// <summary>
        /// Removes the old versions in a fixed order: the main product, then the four IDM-related
        /// products, then POH-BAN-POK when it is to be replaced. Only the first and the last steps
        /// can abort the whole upgrade.
        /// </summary>
        private bool DoRemoveProducts()
        {
            ProcessWatch.SetWaitCursor();
            WatchedProcess wp = new WatchedProcess();
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.RemoveLabel), false, false);
            // Uninstall goes through MsiConfigureProduct with the Absent state on a background
            // worker. A failure return is logged there with the installer's code.
            bool res = DoUninstallOldVersionOnBackground(FenixProductCode);
            wp.WaitForAsyncPause(500);
            ProcessWatch.SetDefaultCursor();
            if (!res)
                return false;
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.RemoveLabel), true, true);

            // The flag is passed by ref, so a failed removal cancels the later reinstall of that
            // product, and its old version stays in place.
            DoRemoveProductNonFatal(HeliosAdministraceProductCode, ProductIdmIsInstalled, ref DoInstallProductIdm);
            wp.WaitForAsyncPause(500);

            DoRemoveProductNonFatal(SyvafenWebIdmProductCode, ProductWebIdmIsInstalled, ref DoInstallProductWebIdm);
            wp.WaitForAsyncPause(500);

            DoRemoveProductNonFatal(SyvafenWsIdmProductCode, ProductWsIdmIsInstalled, ref DoInstallProductWsIdm);
            wp.WaitForAsyncPause(500);

            DoRemoveProductNonFatal(SyvafenWsKzrProductCode, ProductWsKzrIsInstalled, ref DoInstallProductWsKzr);
            wp.WaitForAsyncPause(500);

            // POH-BAN-POK is removed only when a newer package will replace it; its flag was set
            // in ReadCurrentInstallState.
            if (DoInstallProductPohBanPok)
            {
                ProcessWatch.SetWaitCursor();
                ProcessWatch.AddProcessMessage(GetProductTitle(PohBanPokProductCode, ProductTitleFigure.RemoveLabel), false, false);
                bool result = DoUninstallOldVersionOnBackground(PohBanPokProductCode);
                ProcessWatch.SetDefaultCursor();
                if (!result)
                    return false;
                ProcessWatch.AddProcessMessage(GetProductTitle(PohBanPokProductCode, ProductTitleFigure.RemoveLabel), true, true);
            }

            return true;
        }


        /// <summary>
        /// Removes one companion product when it was detected. A failed removal only clears the
        /// caller's install flag and returns, so the rest of the upgrade continues; a successful
        /// one adds a completion message.
        /// </summary>
        private void DoRemoveProductNonFatal(string ProductCode, bool ProductIsInstalled, ref bool DoInstallProduct)
        {
            if (ProductIsInstalled)
            {
                ProcessWatch.SetWaitCursor();
                ProcessWatch.AddProcessMessage(GetProductTitle(ProductCode, ProductTitleFigure.RemoveLabel), false, false);
                bool resIdm = DoUninstallOldVersionOnBackground(ProductCode);
                ProcessWatch.SetDefaultCursor();
                if (!resIdm)
                {
                    // Clearing the flag keeps DoInstallProducts from installing over an old
                    // version that is still present.
                    DoInstallProduct = false;
                    return;
                }
                ProcessWatch.AddProcessMessage(GetProductTitle(ProductCode, ProductTitleFigure.RemoveLabel), true, true);
            }
        }

        /// <summary>
        /// Installs in the same order as removal. The main product's failure aborts, the
        /// IDM-related products are best effort, and POH-BAN-POK's failure aborts, but only after
        /// the others were tried.
        /// </summary>
        private bool DoInstallProducts()
        {
            ProcessWatch.SetWaitCursor();
            WatchedProcess wp = new WatchedProcess();
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.InstallLabel), false, false);
            bool res = DoInstallNewVersionOnBackground(FenixProductCode);
            wp.WaitForAsyncPause(500);
            ProcessWatch.SetDefaultCursor();
            if (!res)
                return false;
            ProcessWatch.AddProcessMessage(GetProductTitle(FenixProductCode, ProductTitleFigure.InstallLabel), true, true);

            // Each call installs only if its flag is still set after removal; a failed removal has
            // cleared it.
            DoInstallProductNonFatal(HeliosAdministraceProductCode, DoInstallProductIdm);
            wp.WaitForAsyncPause(500);

            DoInstallProductNonFatal(SyvafenWebIdmProductCode, DoInstallProductWebIdm);
            wp.WaitForAsyncPause(500);

            DoInstallProductNonFatal(SyvafenWsIdmProductCode, DoInstallProductWsIdm);
            wp.WaitForAsyncPause(500);

            DoInstallProductNonFatal(SyvafenWsKzrProductCode, DoInstallProductWsKzr);
            wp.WaitForAsyncPause(500);

            if (DoInstallProductPohBanPok)
            {
                ProcessWatch.SetWaitCursor();
                ProcessWatch.AddProcessMessage(GetProductTitle(PohBanPokProductCode, ProductTitleFigure.InstallLabel), false, false);
                bool result = DoInstallNewVersionOnBackground(PohBanPokProductCode);
                ProcessWatch.SetDefaultCursor();
                if (!result)
                    return false;
                ProcessWatch.AddProcessMessage(GetProductTitle(PohBanPokProductCode, ProductTitleFigure.InstallLabel), true, true);
            }

            return true;
        }

        /// <summary>
        /// Installs one companion product when its flag is set. A failure is logged by the
        /// background installer and adds no completion message, but does not stop the upgrade.
        /// </summary>
        private void DoInstallProductNonFatal(string ProductCode, bool DoInstallProduct)
        {
            if (DoInstallProduct)
            {
                ProcessWatch.SetWaitCursor();
                ProcessWatch.AddProcessMessage(GetProductTitle(ProductCode, ProductTitleFigure.InstallLabel), false, false);
                bool resIdm = DoInstallNewVersionOnBackground(ProductCode);
                ProcessWatch.SetDefaultCursor();
                if (resIdm)
                    ProcessWatch.AddProcessMessage(GetProductTitle(ProductCode, ProductTitleFigure.InstallLabel), true, true);
            }
        }
        #endregion

        /// <summary>
        /// Vyhledá instalaci produktu pomocí Windows Installer Service a vrací zda je, nebo není produkt instalován.
        /// Pokud je produkt instalován, vrací i cestu k cílovému adresáři, ve kterém je produkt instalován.
        /// </summary>
        /// <param name="ProductCode">Kód produktu.</param>
        /// <param name="RootComponentId">Id kód komponenty, ve které je uložena cesta k instalační složce.</param>
        /// <param name="RootComponentInstallPath">Cesta k instalační složce, kterou zjistíme pomocí GUID kódu komponenty.</param>
        /// <param name="AcceptSourceInstall">Urcuje zda se mají znovu instalovat komponenty, které jsou deklarované jako instalované
        /// ze zdroje a zdroj je k dispozici.</param>
        /// <returns></returns>
        public bool IsProductInstalled(string ProductCode, string RootComponentId, ref string RootComponentInstallPath, bool AcceptSourceInstall)
        {
            // Same buffer and in/out length convention as DetectProductInstallState, but without a
            // catch, so interop exceptions reach the caller's handler in ReadCurrentInstallState
            // or ReadMainProductInstallState.
            uint msiPathLen = 260;
            string msiPath = new string(' ', 260);

            MsiInstallState innerMsiInstallState = MsiInterop.MsiGetComponentPath(
                "{" + ProductCode + "}",
                "{" + RootComponentId + "}", msiPath, ref msiPathLen);

            // Only Default and Local states, and Source when AcceptSourceInstall is true, count as
            // installed, and only with a non-empty path. Any other state, such as Absent or
            // Unknown, returns false with an empty path.
            switch (innerMsiInstallState)
            {
                case MsiInstallState.Default:
                case MsiInstallState.Local:
                    if (msiPathLen != 0)
                    {
                        RootComponentInstallPath = Path.GetDirectoryName(msiPath.Substring(0, (int)msiPathLen));
                        return true;
                    }
                    RootComponentInstallPath = string.Empty;
                    return false;

                // A run-from-source component counts only when the caller accepts source installs,
                // as on source clients and in client mode.
                case MsiInstallState.Source:
                    if (AcceptSourceInstall == false)
                    {
                        RootComponentInstallPath = string.Empty;
                        return false;
                    }
                    if (msiPathLen != 0)
                    {
                        RootComponentInstallPath = Path.GetDirectoryName(msiPath.Substring(0, (int)msiPathLen));
                        return true;
                    }

                    RootComponentInstallPath = string.Empty;
                    return false;

                default:
                    RootComponentInstallPath = string.Empty;
                    return false;
            }
        }

        // IIS6
        private string GetWebAppTargetAppPoolIIS6(string WebAppName, string ProductCode, string DefaultValue = "DefaultAppPool")
        {
            // Looks up the IIS6 metabase through directory services. It returns the name of the
            // first application pool whose application list contains WebAppName, and DefaultValue
            // otherwise.
            try
            {
                // directory entry for the application pools 
                DirectoryEntry entry = new DirectoryEntry("IIS://localhost/W3SVC/AppPools");
                foreach (DirectoryEntry item in entry.Children)
                {
                    string appPoolPath = @"IIS://localhost/W3SVC/AppPools/" + item.Name;
                    DirectoryEntry appPool = new DirectoryEntry(appPoolPath);

                    // Only application-pool entries can be enumerated. The first child of another
                    // class ends the search at once with DefaultValue, even if later pools hold
                    // the application.
                    if ("IIsApplicationPool" == appPool.SchemaClassName)
                    {
                        // list of applications running in the app pool 
                        object[] appsInPool = (object[])appPool.Invoke("EnumAppsInPool", null);
                        // The match is exact and case-sensitive against the names returned by
                        // EnumAppsInPool.
                        foreach (object app in appsInPool)
                        {
                            if ((string)app == WebAppName)
                            {
                                return item.Name;
                            }
                        }
                    }
                    else
                    {
                        StringBuilder errorReport = new StringBuilder();
                        errorReport.AppendLine("Chyba při zjišťování fondu aplikací pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + "; " + '\"' + appPoolPath + '\"' + " není fond aplikací.");
                        errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                        LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                        errorReport = new StringBuilder();
                        errorReport.AppendLine("Z důvodu chyby při zjišťování fondu aplikací pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + " byl fond aplikací nastaven na " + '\"' + DefaultValue + '\"' + " !");
                        LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Warning);
                        // Both the error and the fallback are logged, so the log shows that the
                        // install continues with the default pool.
                        return DefaultValue;
                    }
                }

                return DefaultValue;
            }
            catch (Exception ex)
            {
                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při zjišťování fondu aplikací (IIS6) pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + "!");
                errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                errorReport = new StringBuilder();
                errorReport.AppendLine("Z důvodu chyby při zjišťování fondu aplikací pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + " byl fond aplikací nastaven na " + '\"' + DefaultValue + '\"' + " !");
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Warning);
                return DefaultValue;
            }

        }

        /// <summary>
        /// Chooses the pool lookup by IIS version. From IIS 7 on it scans every site's applications
        /// through ServerManager and returns the pool of the first application whose path, without
        /// the leading slash, equals WebAppName; DefaultValue is returned when none matches or the
        /// lookup throws.
        /// </summary>
        private string GetWebAppTargetAppPool(string WebAppName, string ProductCode, string DefaultValue = "DefaultAppPool")
        {
            if(IsIIS7AndAbove())
            {
                try
                {

                    // ServerManager reads the IIS configuration of the local machine, so this
                    // needs permission to read it. A failure ends in the catch with the default
                    // pool.
                    ServerManager svrMgr = new ServerManager();
                    foreach (Site site in svrMgr.Sites)
                    {
                        foreach (Microsoft.Web.Administration.Application application in site.Applications)
                        {
                            // Application paths start with '/', so "/WebIDM" is compared as
                            // "WebIDM"; the root application "/" becomes an empty string and never
                            // matches. The first matching site wins when several sites hold the
                            // same application.
                            if (application.Path.Substring(1) == WebAppName)
                            {
                                return application.ApplicationPoolName;
                            }
                        }
                    }
                    return DefaultValue;
                }
                catch (Exception ex)
                {
                    StringBuilder errorReport = new StringBuilder();
                    errorReport.AppendLine("Chyba při zjišťování fondu aplikací pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + "!");
                    errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                    errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                    LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                    errorReport = new StringBuilder();
                    errorReport.AppendLine("Z důvodu chyby při zjišťování fondu aplikací pro produkt" + '\"' + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + '\"' + " byl fond aplikací nastaven na " + '\"' + DefaultValue + '\"' + " !");
                    LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Warning);
                    return DefaultValue;
                }

            }
            else
            {
                return GetWebAppTargetAppPoolIIS6(WebAppName, ProductCode, DefaultValue);
            }
        }

        /// <summary>
        /// A missing key, missing value or non-integer value throws and yields false, which sends
        /// the lookup to the IIS6 route. A MajorVersion of 10 gives true.
        /// </summary>
        private static bool IsIIS7AndAbove()
        {
            try
            {
                using (RegistryKey IIsVersion = Registry.LocalMachine.OpenSubKey(_iisRegKey))
                {
                    // The registry value is cast to int directly, so a value stored as a string
                    // throws and is treated as below version 7.
                    return ((int)(IIsVersion.GetValue("MajorVersion")) >= 7);
                }
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Načte aktuální verzi z hfv.inf
        /// </summary>
        public static void ReadOriginalVersion()
        {
            // Called before the upgrade, while the paths still point at the old install.
            originalVersion = GetActualFenixVersion();
        }

        /// <summary>
        /// Načte aktuální verzi z hfv.inf
        /// </summary>
        public static void ReadNewVersion()
        {
            // Called after the upgrade. After an administrative image is built,
            // newInstalledProductTargetPathFenix is set and the version comes from the image.
            newVersion = GetActualFenixVersion();
        }

        /// <summary>
        /// Načte a poskládá aktuální verzi z hfv.inf pro aktuální ProductVersion (lepší už nevím jak)
        /// </summary>
        /// <returns>Řetězec obsahující verzi produktu.</returns>
        private static string GetActualFenixVersion()
        {
            //Pokud je newInstalledProductTargetPathFenix prázdný, nejedná se o sdílenou aktualizační sadu, tedy patch, nebo se
            //používá stará metoda aktualizace
            string targetPath;
            // An empty new path means no administrative image was built in this run, so the
            // current install folder is read.
            if (newInstalledProductTargetPathFenix == string.Empty)
            {
                targetPath = GetActualFenixVersionFromHfvFile(InstalledProductTargetPathFenix);
            }
            else
            {
                targetPath = GetActualFenixVersionFromHfvFile(newInstalledProductTargetPathFenix);
            }
            // When the info file is missing or unreadable, the installed MSI product's
            // VersionString is used instead. That value reflects the registered main product, not
            // a new image.
            if (targetPath == string.Empty)
            {
                return GetProductPropertyValue(FenixProductCode, "VersionString");
            }
            return targetPath;
        }

        private static string GetActualFenixVersionFromHfvFile(string targetPath)
        {
            try
            {
                // The info file is looked up in the Bin subfolder of the given product folder.
                targetPath = Path.Combine(targetPath, @"Bin\hfv.inf");
                // The file is read as ASCII and decoded by ConfigurationManager.SimpleXorCrypt
                // before any parsing, so the raw file is not readable XML.
                string infContents = ConfigurationManager.SimpleXorCrypt(File.ReadAllText(targetPath, Encoding.GetEncoding("ASCII")));
                const string xmlTagName = @"</heliosfenixreleaseversioninfo>";
                // The closing tag is searched case-insensitively by lowering a copy, and the index
                // is then applied to the decoded text. Without the tag the method returns empty
                // and the caller falls back to the MSI property.
                int end = infContents.ToLower().IndexOf(xmlTagName);
                if (end == -1)
                {
                    return string.Empty;
                }
                // Anything after the closing tag is cut off, so trailing bytes in the file cannot
                // break deserialization.
                infContents = infContents.Remove(end + xmlTagName.Length);

                // Any deserialization error is caught below and gives an empty string, like a
                // missing file does.
                XmlSerializer SN = new XmlSerializer(typeof(HeliosFenixReleaseVersionInfo));
                XmlReader Reader = new XmlTextReader(new StringReader(infContents));
                HeliosFenixReleaseVersionInfo Info = (HeliosFenixReleaseVersionInfo)SN.Deserialize(Reader);
                // Joins three fields with dots; major 9, minor 3 and patch 15 give "9.3.15".
                return Info.VerMajor + "." + Info.VerMinor + "." + Info.VerPatch;
            }
            catch
            {
                return string.Empty;
            }
        }


        #region Nepsáno pro cíl .Net 4.0

        /// <summary>
        /// Vrací hodnotu vlastnosti zjištěnou z MSI balíčku.
        /// </summary>
        /// <param name="ProductCode">Kód produktu.</param>
        /// <param name="PropertyName">Název vlastnosti.</param>
        /// <param name="DefaultValue">Výchozí hodnota, vrací se v případě, že vlastnost nelze získat.</param>
        /// <returns></returns>
        public static string GetProductPropertyValue(string ProductCode, string PropertyName, string DefaultValue = "")
        {
            // The 500-character buffer and length follow the same in/out convention as the
            // component path calls. Any error code other than Success, including a buffer that is
            // too small, returns DefaultValue.
            uint msiPathLen = 500;
            string propValue = new string(' ', 500);
            try
            {
                // MsiGetProductInfo reads a registered property of the installed product, so this
                // works only for products already installed on the machine.
                MsiError retCode = MsiInterop.MsiGetProductInfo("{" + ProductCode + "}", PropertyName, propValue, ref msiPathLen);
                if (retCode == MsiError.Success)
                    return propValue.Substring(0, (int)msiPathLen);
                else
                    return DefaultValue;
            }
            catch (Exception)
            {
                return DefaultValue;
            }
        }

        /// <summary>
        /// Returns null when the property is missing or not numeric, which ReadCurrentInstallState
        /// treats as older than any readable package version.
        /// </summary>
        public static Version GetProductVersionValue(string ProductCode)
        {
            return parseProductVersionString(GetProductPropertyValue(ProductCode, "VersionString"));
        }

        /// <summary>
        /// Derives a version from the last underscore-separated part of the package file name. Two
        /// or three dot-separated integer parts are accepted: "pkg_1.2.3.msi" gives "1.2.3", while
        /// "pkg_1.x.msi" or "pkg_1.2.3.4.msi" give an empty string.
        /// </summary>
        public static string GetMsiFileVersionString(string msiFilePath)
        {
            try
            {
                //formát verze v názvu souboru:
                // <LibraryName>_major.minor.build.yyddmm.msi
                //musí platit platí v.y.m. :: rok by měl být aspoň letošní
                //where v is major, y is minor, m is month
                string fileName = Path.GetFileNameWithoutExtension(msiFilePath); //HELIOS_Fenix_93_15_10_17213.msi
                // The check rejects only a name that starts with its sole underscore position.
                int pos = fileName.LastIndexOf("_");
                if (pos == 0)
                    return string.Empty;
                var strVer = fileName.Substring(pos + 1);  //10_17213
                if (string.IsNullOrWhiteSpace(strVer))
                    return string.Empty;
                // The part after the underscore must split into two or three numeric pieces; any
                // non-integer piece rejects the whole name.
                string[] arrVersion = strVer.Split('.');
                int length = arrVersion.Length;
                if (length >= 2 && length <= 3)
                {
                    foreach(string vPart in arrVersion)
                    {
                        if (!int.TryParse(vPart, out int res))
                            return string.Empty;
                    }
                    return strVer;
                }
                return string.Empty;
            }
            catch (Exception)
            {
                return string.Empty;
            }

        }

        public static Version GetMsiFileVersionValue(string msiFilePath)
        {
            return parseProductVersionString(GetMsiFileVersionString(msiFilePath));
        }

        /// <summary>
        /// Builds a Version from up to three dot-separated integers; extra parts are ignored and
        /// any non-numeric part gives null. The third part is stored in the revision slot while
        /// build stays 0, so "1.2.3" becomes 1.2.0.3. An empty string gives null.
        /// </summary>
        private static Version parseProductVersionString(string versionString)
        {
            int major = 0, minor = 0, build = 0, rev = 0;
            if (versionString == string.Empty)
                return null;
            string[] arrVersion = versionString.Split('.');
            // The loop walks all parts, so a non-numeric fourth part still returns null even
            // though its value would be ignored.
            for (int i = 0; i < arrVersion.Length; i++)
            {
                int res;
                if (!int.TryParse(arrVersion[i], out res))
                    return null;
                switch (i)
                {
                    case 0: major = res; break;
                    case 1: minor = res; break;
                    case 2: rev = res; break;
                    default: break;
                }
            }
            // Both sides of the comparison in ReadCurrentInstallState come from this method, so
            // they use the same field layout.
            return new Version(major, minor, build, rev);
        }

        #endregion
        #region provádění instalace a odinstalace

        /// <summary>
        /// Runs msiexec with /x and /qn for a quiet removal and blocks until the process exits.
        /// Success here means the process started and exited; its exit code is not read.
        /// </summary>
        bool UninstallOldVersion_Simply(string ProductCode)
        {
            try
            {
                string MsiExe = @"msiexec.exe";
                // The product code gets its braces here, like in the interop calls.
                string CommandLine = " /x {" + ProductCode + "} /qn";

                Process Installer = Process.Start(MsiExe, CommandLine);
                Installer.WaitForExit();
                return true;
            }
            catch (Exception ex)
            {

                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o odinstalaci předchozí verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!");
                errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        /// <summary>
        /// Quiet install of the product's package through msiexec with /i. The package path is
        /// quoted so spaces in it do not split the argument.
        /// </summary>
        bool InstallNewVersion_Simply(string ProductCode)
        {
            try
            {
                string MsiExe = @"msiexec.exe";
                string CommandLine = " /qn /i \"" + GetMsiPackageName(ProductCode) + "\"";

                Process Installer = Process.Start(MsiExe, CommandLine);
                Installer.WaitForExit();
                return true;
            }
            catch (Exception ex)
            {

                StringBuilder errorReport = new StringBuilder();
                errorReport.AppendLine("Chyba při pokusu o nainstalování nové verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!");
                errorReport.AppendLine("\tMetoda: \"" + this.GetType().Name + '.' + MethodBase.GetCurrentMethod().Name + "\"");
                errorReport.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(errorReport.ToString(), LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        /// <summary>
        /// Removes a product through MsiConfigureProduct on the calling thread. The installer's
        /// internal UI is off, and _OnExternalUI receives the messages. Both UI settings are
        /// restored in the finally block whatever the outcome.
        /// </summary>
        bool UninstallOldVersion_OnExternalUI(string ProductCode)
        {
            InProcess = false;
            ActualStep = 0;
            DeadRunCounter = 0;

            IntPtr PrevUIHandle = IntPtr.Zero;
            // The previous UI level and window handle are saved so the finally block can restore
            // them.
            MsiInstallUILevel PrevUILevel = MsiInterop.MsiSetInternalUI(MsiInstallUILevel.None, ref PrevUIHandle);

            MsiInstallUIHandler PrevExternalUI = null;
            try
            {
                // Installs _OnExternalUI as the message handler. PrevExternalUI stays null if this
                // call throws, and then the finally block restores only the internal UI.
                PrevExternalUI = MsiInterop.MsiSetExternalUI(_OnExternalUI,
                                                             MsiInstallLogMode.ExternalUI,
                                                             IntPtr.Zero);

                Application.DoEvents();

                // Requesting the Absent state for the whole product uninstalls it. Any code other
                // than Success is logged with the installer's return code.
                MsiError Result = MsiInterop.MsiConfigureProduct("{" + ProductCode + "}", MsiInstallLevel.Default, MsiInstallState.Absent);
                if (Result != MsiError.Success)
                {
                    LoggingSupport.WriteLog("Odinstalace předchozí verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\" se nezdařila !\r\n" + "Návratový kód instalační služby: " + Convert.ToString(Result), LoggingSupport.LogMessageLevel.Error);
                    return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("Chyba při odinstalaci předchozí verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!" + "\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Error);
                return false;
            }
            finally
            {
                // Putting back the previous handler keeps this class's callback from receiving
                // messages of later installer sessions in the process.
                if (PrevExternalUI != null)
                    MsiInterop.MsiSetExternalUI(PrevExternalUI, MsiInstallLogMode.None, IntPtr.Zero);
                MsiInterop.MsiSetInternalUI(PrevUILevel, ref PrevUIHandle);
            }
        }

        /// <summary>
        /// Install counterpart of UninstallOldVersion_OnExternalUI. It uses the package path from
        /// GetMsiPackageName and the properties from GetInstallCommandLine, with the same UI
        /// switching and restoring.
        /// </summary>
        bool InstallNewVersion_OnExternalUI(string ProductCode)
        {
            InProcess = false;
            ActualStep = 0;
            DeadRunCounter = 0;

            IntPtr PrevUIHandle = IntPtr.Zero;
            // SourceResOnly is combined with None here, unlike the uninstall variant, so the
            // installer may still show its source-resolution UI.
            MsiInstallUILevel PrevUILevel = MsiInterop.MsiSetInternalUI(MsiInstallUILevel.None | MsiInstallUILevel.SourceResOnly, ref PrevUIHandle);

            MsiInstallUIHandler PrevExternalUI = null;
            try
            {
                PrevExternalUI = MsiInterop.MsiSetExternalUI(_OnExternalUI,
                                                             MsiInstallLogMode.ExternalUI,
                                                             IntPtr.Zero);

                Application.DoEvents();

                string instCommandLine = GetInstallCommandLine(ProductCode);

                MsiError Result = MsiInterop.MsiInstallProduct(GetMsiPackageName(ProductCode), instCommandLine);
                if (Result != MsiError.Success)
                {
                    LoggingSupport.WriteLog("Instalace nové verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\" se nezdařila !\r\n" + "Návratový kód instalační služby: " + Convert.ToString(Result), LoggingSupport.LogMessageLevel.Error);
                    return false;
                }
                return true;
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("Chyba při instalaci nové verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!" + "\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Error);
                return false;
            }
            finally
            {
                if (PrevExternalUI != null)
                    MsiInterop.MsiSetExternalUI(PrevExternalUI, MsiInstallLogMode.None, IntPtr.Zero);
                MsiInterop.MsiSetInternalUI(PrevUILevel, ref PrevUIHandle);
            }
        }

        /// <summary>
        /// Builds the installer property string for a product. The main product gets either the
        /// administrative-image properties or its feature switches; the web products get their
        /// stored application pool; the others get nothing. For example, in client mode with no
        /// desktop shortcut it returns "ADDSOURCE=ALL ALLUSERS=1 CREATE_DESKTOP_ICON=\"0\" ".
        /// </summary>
        private string GetInstallCommandLine(string ProductCode)
        {
            string returnValue = string.Empty;
            switch (ProductCode)
            {
                // For the main product, the admin-image case returns at once. Every other case
                // breaks out of the switch to add the shortcut and backup-tool properties below.
                case FenixProductCode:
                    if (ServerSourceAdminClient && !clientInstallMode) //Uživatel zvolil aktualizaci sdílené instalace
                    {
                        returnValue += "ACTION=ADMIN TARGETDIR=\"" + newTargetSourceInstallPath + "\" ";
                        return returnValue;
                    }
                    break;
                case HeliosAdministraceProductCode:
                    return string.Empty;
                case SyvafenWebIdmProductCode:
                    return " TARGETAPPPOOL=\"" + SyvafenWebIdmTargetAppPool + "\"";
                case SyvafenWsIdmProductCode:
                    return " TARGETAPPPOOL=\"" + SyvafenWsIdmTargetAppPool + "\"";
                case SyvafenWsKzrProductCode:
                    return " TARGETAPPPOOL=\"" + SyvafenWsKzrTargetAppPool + "\"";
                case PohBanPokProductCode:
                    return string.Empty;
                default:
                    return string.Empty;
            }

            // Client mode installs every feature from the shared source for all users, and keeps
            // only the shortcut choices; the backup-tools choice is not passed in this branch.
            if (clientInstallMode)
            {
                returnValue += "ADDSOURCE=ALL ALLUSERS=1 ";
                if (!FenixDesktopShortcutInstalled)
                {
                    returnValue += "CREATE_DESKTOP_ICON=\"0\" ";
                }
                if (!FenixStartMenuShortcutInstalled)
                {
                    returnValue += "CREATE_STARTMENU_SHORTCUTS=\"0\" ";
                }
            }
            else
            {
                // An in-place upgrade turns off each feature that was absent before. With all
                // three detected as installed, the string stays empty and the package defaults
                // apply.
                if (!FenixDesktopShortcutInstalled)
                {
                    returnValue += "CREATE_DESKTOP_ICON=\"0\" ";
                }
                if (!FenixStartMenuShortcutInstalled)
                {
                    returnValue += "CREATE_STARTMENU_SHORTCUTS=\"0\" ";
                }
                if (!FenixBackupToolsInstalled)
                {
                    returnValue += "INSTALL_BACKUP_TOOLS=\"0\" ";
                }
            }
            return returnValue;
        }

        /// <summary>
        /// Callback for external-UI installs. Informational and progress messages are consumed with
        /// 1, and errors, warnings and fatal errors are shown in a message box whose result is
        /// passed back. The source-resolution request and unhandled kinds return 0.
        /// Application.DoEvents in each branch keeps the window responsive while the installer runs
        /// on this thread.
        /// </summary>
        public int _OnExternalUI(IntPtr context, uint messageType, string message)
        {
            // The top byte carries the message kind and the lower bits are dropped before the
            // switch.
            MsiInstallMessage Kind = (MsiInstallMessage)(0xFF000000 & messageType);
            try
            {
                switch (Kind)
                {
                    case MsiInstallMessage.ActionStart:
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.ActionData:
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.FilesInUse:
                        Application.DoEvents();
                        return 0; // Disable dialog

                    case MsiInstallMessage.User:
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.OutOfDiskSpace:
                        Application.DoEvents();
                        break;

                    // The MessageBox result is returned as the installer's reply; with only an OK
                    // button this is DialogResult.OK, value 1.
                    case MsiInstallMessage.Error:
                        return (int)MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);

                    case MsiInstallMessage.Warning:
                        return (int)MessageBox.Show(message, "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);

                    case MsiInstallMessage.Fatal:
                        return (int)MessageBox.Show(message, "Fatal Error", MessageBoxButtons.OK, MessageBoxIcon.Error);

                    case MsiInstallMessage.Info:
                        Application.DoEvents();
                        return 1;

                    // Progress messages drive the bar. A reset that marks the run in process sets
                    // the maximum, and the step messages that follow add to the running total.
                    case MsiInstallMessage.Progress:
                        string[] progress = _ParseProgressString(message);
                        // Messages that cannot be parsed are consumed without touching the bar.
                        if (progress == null || progress[0] == null)
                        {
                            Application.DoEvents();
                            return 1;
                        }

                        switch (progress[0][0])
                        {
                            case '0':
                                //Progress bar is moving forward.
                                if (progress[3] == "1")
                                    InProcess = true;

                                if (InProcess)
                                {
                                    // A reset while in process restarts the bar at zero with the
                                    // new maximum. For "1: 0 2: 1500 3: 0 4: 1 " the parser gives
                                    // ["0","1500","0","1"], so InProcess becomes true and the
                                    // bar's maximum becomes 1500.
                                    TotalProgress = int.Parse(progress[1]);
                                    ActualProgress = 0;
                                    ProcessWatch.ResetProgresBar(TotalProgress);
                                }
                                break;

                            case '1':
                                //Value indicates number of ticks in progress.
                                if (InProcess && int.Parse(progress[2]) != 0)
                                {
                                    // Ticks are added only when the third field is non-zero. Each
                                    // accepted step also clears DeadRunCounter, so DeadFakeProcess
                                    // does not fake progress while real steps arrive.
                                    ActualStep = int.Parse(progress[1]);
                                    ActualProgress += ActualStep;
                                    DeadRunCounter = 0;
                                    if (ActualProgress > 0)
                                        ProcessWatch.SetProgresBarValue(ActualProgress);
                                }
                                break;

                            case '2':
                                //Value indicates number of actions performed.
                                if (InProcess)
                                {
                                    ActualStep = int.Parse(progress[1]);
                                    ActualProgress += ActualStep;
                                    DeadRunCounter = 0;
                                    if (ActualProgress > 0)
                                        ProcessWatch.SetProgresBarValue(ActualProgress);
                                }
                                break;
                        }
                        Application.DoEvents();
                        return 1;

                    // The parsed common data only passes through; the message is acknowledged with
                    // 1.
                    case MsiInstallMessage.CommonData:
                        string[] parsed = _ParseCommonData(message);
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.Initialize:
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.Terminate:
                        Application.DoEvents();
                        return 1;

                    case MsiInstallMessage.ShowDialog:
                        Application.DoEvents();
                        return 1;

                    // Returning 0 here leaves source resolution to the installer.
                    case MsiInstallMessage.ResolveSource:
                        Application.DoEvents();
                        return 0;
                }
            }
            catch (Exception)
            {
            }
            // Kinds without their own branch, OutOfDiskSpace, and any exception thrown inside the
            // switch end here with 0.
            Application.DoEvents();
            return 0;
        }

        /// <summary>
        /// Pulls the value after each "digit:" token matching a digit, a colon, word characters and
        /// whitespace. "1:0 2:1033 " gives ["0","1033",null].
        /// </summary>
        private string[] _ParseCommonData(string s)
        {
            string[] arg = new string[3];
            System.Text.RegularExpressions.Regex regex = new System.Text.RegularExpressions.Regex(@"\d:\w+\s");
            int i = 0;

            foreach (System.Text.RegularExpressions.Match m in regex.Matches(s))
            {
                if (i > 3)
                    return null;

                // The text after the colon is trimmed of the whitespace the pattern requires.
                arg[i++] = m.Value.Substring(m.Value.IndexOf(':') + 1).Trim();
            }

            return arg;
        }

        /// <summary>
        /// Splits a progress message into at most four numeric fields in order. Each field must be
        /// a digit, a colon, one whitespace character, digits and trailing whitespace, so a final
        /// number without a trailing space is not captured.
        /// </summary>
        private string[] _ParseProgressString(string s)
        {
            string[] arg = new string[4];
            Regex regex = new Regex(@"\d:\s\d+\s");
            int i = 0;

            foreach (Match m in regex.Matches(s))
            {
                if (i > 4)
                    return null;

                // Skips the colon and the single space after it, then trims the trailing
                // whitespace; "2: 1500 " gives "1500".
                arg[i++] = m.Value.Substring(m.Value.IndexOf(':') + 2).Trim();
            }

            return arg;
        }

        #endregion

        #region Postup s progress barem

        /// <summary>
        /// Ošetření stavu, kdy se instaluje s IPSLU a ten neposílá hlášky, kde byl proces přerušen
        /// </summary>
        private void DeadFakeProcess()
        {
            //Pokud není ve vnitřním procesu, ale v proměnné je uloženo, že běžel, mohl to přeskočit.
            if (!InProcess && ActualStep > 0)
            {
                // Counts idle calls first, so the bar moves artificially only after DeadRunMax
                // consecutive calls without a real progress step.
                if (DeadRunCounter < DeadRunMax)
                {
                    DeadRunCounter++;
                    return;
                }
                //Přejde na vypnutí, maskovaně nastaví progressbar počkáme chvíli a rodíme se dál.
                int fakeStep = (int)(TotalProgress * ProcFakeStep);
                ActualProgress += fakeStep;
                if (ActualProgress >= 0)
                    ProcessWatch.SetProgresBarValue(ActualProgress);
                DeadRunCounter = 0;
            }
        }
        #endregion
        #region provádění instalace a odinstalace na pozadí (otestováno i na pozadí pod novým IS)

        /// <summary>
        /// Bundles what the background install needs, so the worker does not read instance state.
        /// The command line and package path are computed on the calling thread before the worker
        /// starts.
        /// </summary>
        struct InstallOnBackgroundParam
        {
            public string ProductCode;
            public string CommandLine;
            public string MsiPackageName;
        }

        /// <summary>
        /// Carries the installer's return code and any exception back from the worker. A null ex
        /// with Success means the operation succeeded.
        /// </summary>
        struct InstallOnBackgroundResult
        {
            public MsiError InstallRetCode;
            public Exception ex;
        }

        /// <summary>
        /// Runs the uninstall on a BackgroundWorker and blocks the caller in a DoEvents and 100 ms
        /// sleep loop until the worker is done. Windows Forms messages are still pumped, so the
        /// completion handler can run while this method waits.
        /// </summary>
        bool DoUninstallOldVersionOnBackground(string ProductCode)
        {
            // Handlers are attached to a fresh worker on each call, so no handler is attached
            // twice across products.
            BWInstall = new BackgroundWorker();
            BWInstall.DoWork += BWInstall_DoUninstall;
            BWInstall.ProgressChanged += BWInstall_ProgressChanged;
            BWInstall.RunWorkerCompleted += BWInstall_RunWorkerCompleted;

            //nastavení progress baru do Marquee stavu
            ProcessWatch.SetMarqueeProgress(true, 250);

            BWInstall.RunWorkerAsync(ProductCode);

            // The worker clears IsBusy while the completion event is being dispatched through
            // DoEvents. The loop therefore ends only after BWInstall_RunWorkerCompleted has stored
            // its result into InstallResult.
            do
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(100);
            } while (BWInstall.IsBusy);

            //nastavení progress baru do stavu "doběh na 100%",
            ProcessWatch.SetMarqueeProgress(false, 100);

            // An exception takes priority over the return code, so a worker failure is logged with
            // its message rather than the code.
            if (InstallResult.ex == null)
            {
                if (InstallResult.InstallRetCode != MsiError.Success)
                {
                    LoggingSupport.WriteLog("Odinstalace předchozí verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\" se nezdařila !\r\n" + "Návratový kód instalační služby: " + Convert.ToString(InstallResult.InstallRetCode), LoggingSupport.LogMessageLevel.Error);
                    return false;
                }
                return true;
            }
            else
            {
                LoggingSupport.WriteLog("Chyba při odinstalaci předchozí verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!" + "\r\n" + InstallResult.ex.Message, LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        /// <summary>
        /// Install counterpart of DoUninstallOldVersionOnBackground. Package path and command line
        /// are resolved before the worker starts, and the caller waits the same way.
        /// </summary>
        bool DoInstallNewVersionOnBackground(string ProductCode)
        {
            BWInstall = new BackgroundWorker();
            BWInstall.DoWork += BWInstall_DoInstall;
            BWInstall.ProgressChanged += BWInstall_ProgressChanged;
            BWInstall.RunWorkerCompleted += BWInstall_RunWorkerCompleted;

            // Computed on this thread because it reads instance fields such as the application
            // pools and the shortcut flags.
            string instCommandLine = GetInstallCommandLine(ProductCode);

            //nastavení progress baru do Marquee stavu
            ProcessWatch.SetMarqueeProgress(true, 250);

            // An empty MsiPackageName, when no package was found, is still passed on; the
            // installer's error code then reports the failure.
            InstallOnBackgroundParam IOBP = new InstallOnBackgroundParam
            {
                ProductCode = ProductCode,
                CommandLine = instCommandLine,
                MsiPackageName = GetMsiPackageName(ProductCode)
            };

            BWInstall.RunWorkerAsync(IOBP);

            // Same wait loop as the uninstall. The calling thread stays busy pumping messages
            // until the worker ends.
            do
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(100);
            } while (BWInstall.IsBusy);

            //nastavení progress baru do stavu "doběh na 100%",
            ProcessWatch.SetMarqueeProgress(false, 100);

            if (InstallResult.ex == null)
            {
                if (InstallResult.InstallRetCode != MsiError.Success)
                {
                    LoggingSupport.WriteLog("Instalace nové verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\" se nezdařila !\r\n" + "Návratový kód instalační služby: " + Convert.ToString(InstallResult.InstallRetCode), LoggingSupport.LogMessageLevel.Error);
                    return false;
                }
                return true;
            }
            else
            {
                LoggingSupport.WriteLog("Chyba při instalaci nové verze produktu \"" + GetProductTitle(ProductCode, ProductTitleFigure.SimplyTitle) + "\"!" + "\r\n" + InstallResult.ex.Message, LoggingSupport.LogMessageLevel.Error);
                return false;
            }
        }

        private void BWInstall_ProgressChanged(object sender, ProgressChangedEventArgs e)
        {
        }

        /// <summary>
        /// Copies the worker's outcome into the shared InstallResult. A thrown exception becomes
        /// E_Fail with that exception; otherwise the returned struct is taken as is. A cancelled
        /// run leaves the earlier value untouched.
        /// </summary>
        private void BWInstall_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            // Nothing here cancels the worker, so in practice one of the two branches below always
            // runs.
            if (!e.Cancelled)
            {
                if (e.Error != null)
                {
                    InstallResult.InstallRetCode = MsiError.E_Fail;
                    InstallResult.ex = e.Error;
                }
                else
                    InstallResult = (InstallOnBackgroundResult)e.Result;
            }
        }

        /// <summary>
        /// Worker entry point for uninstalls; the argument is the product code passed to
        /// RunWorkerAsync.
        /// </summary>
        private void BWInstall_DoUninstall(object sender, DoWorkEventArgs e)
        {
            string prdCode = e.Argument.ToString();
            e.Result = UninstallOldVersion_OnBackgroundSilent(prdCode);
        }

        /// <summary>
        /// Runs on the worker thread. It turns the installer's internal UI off, requests the Absent
        /// state and restores the previous UI level in the finally block. Exceptions are returned
        /// inside the result, not thrown.
        /// </summary>
        InstallOnBackgroundResult UninstallOldVersion_OnBackgroundSilent(string ProductCode)
        {
            IntPtr PrevUIHandle = IntPtr.Zero;
            // No external UI handler is set on this route, so progress only shows as the marquee
            // bar started by the caller.
            MsiInstallUILevel PrevUILevel = MsiInterop.MsiSetInternalUI(MsiInstallUILevel.None, ref PrevUIHandle);
            InstallOnBackgroundResult retIORes = new InstallOnBackgroundResult();

            try
            {
                Application.DoEvents();

                retIORes.InstallRetCode = MsiInterop.MsiConfigureProduct("{" + ProductCode + "}", MsiInstallLevel.Default, MsiInstallState.Absent);
                return retIORes;
            }
            catch (Exception ex)
            {
                retIORes.InstallRetCode = MsiError.E_Fail;
                retIORes.ex = ex;
                return retIORes;
            }
            finally
            {
                MsiInterop.MsiSetInternalUI(PrevUILevel, ref PrevUIHandle);
            }
        }

        /// <summary>
        /// Worker entry point for installs; the argument is the InstallOnBackgroundParam built by
        /// the caller.
        /// </summary>
        private void BWInstall_DoInstall(object sender, DoWorkEventArgs e)
        {
            InstallOnBackgroundParam par = (InstallOnBackgroundParam)e.Argument;
            e.Result = InstallNewVersion_OnBackgroundSilent(par);
        }

        /// <summary>
        /// Installs the package with the precomputed command line while the internal UI is off. The
        /// installer's return code or a caught exception is returned to the completion handler, and
        /// the previous UI level is restored in every case.
        /// </summary>
        InstallOnBackgroundResult InstallNewVersion_OnBackgroundSilent(InstallOnBackgroundParam InstallParam)
        {

            IntPtr PrevUIHandle = IntPtr.Zero;
            MsiInstallUILevel PrevUILevel = MsiInterop.MsiSetInternalUI(MsiInstallUILevel.None, ref PrevUIHandle);
            InstallOnBackgroundResult retIORes = new InstallOnBackgroundResult();

            try
            {
                Application.DoEvents();

                retIORes.InstallRetCode = MsiInterop.MsiInstallProduct(InstallParam.MsiPackageName, InstallParam.CommandLine);
                return retIORes;
            }
            catch (Exception ex)
            {
                retIORes.InstallRetCode = MsiError.E_Fail;
                retIORes.ex = ex;
                return retIORes;
            }
            finally
            {
                MsiInterop.MsiSetInternalUI(PrevUILevel, ref PrevUIHandle);
            }
        }

        #endregion

        #region nalezení MSI balíčku a vlastnosti balíčku produktu

        /// <summary>
        /// Zjistí jméno souboru instalačního balíčku pro daný produkt
        /// </summary>
        /// <param name="ProductCode">Id kód produktu</param>
        /// <returns>Vrací název souboru instalačního balíčku pro daný produkt</returns>
        string GetMsiPackageName(string ProductCode)
        {
            // Reused by the IDM branches in client mode to hold the candidate path checked for
            // existence.
            string retval = string.Empty;

            switch (ProductCode)
            {
                // The main package is found by scanning a folder for the first .msi file whose
                // name starts with the fixed prefix. The search is case-insensitive, and the file
                // order comes from Directory.GetFiles. A missing folder throws, and no match gives
                // an empty string.
                case FenixProductCode:
                    string[] PackageFiles;
                    if (clientInstallMode)
                        PackageFiles = Directory.GetFiles(installPackageFilePath);
                    else
                        PackageFiles = Directory.GetFiles(installPackageFilePath + @"\Install\Fenix");
                    // In client mode the package sits directly in installPackageFilePath.
                    // Otherwise it sits in Install\Fenix beneath it.
                    foreach (string s in PackageFiles)
                    {
                        if (Path.GetExtension(s).ToLower() == ".msi"
                            && Path.GetFileName(s).ToLower().StartsWith("helios_fenix_")
                        )
                        {
                            return s;
                        }
                    }
                    return string.Empty;
                case HeliosAdministraceProductCode:
                    // In normal mode the IDM package path is built without an existence check. In
                    // client mode it points into the copied image and is returned only when the
                    // file exists there, matching the layout made by copyInstallPackageToSource.
                    if (!clientInstallMode)
                        return installPackageFilePath + @"\Install\Identity_Management\" + heliosAdministraceFolderName + @"\" + heliosAdministraceFolderName + ".msi";
                    else
                    {
                        // For a folder "D:\Image" this gives
                        // "D:\Image\Identity_Management\HELIOS_Administrace\HELIOS_Administrace.msi",
                        // the same place copyInstallPackageToSource copies the package to.
                        retval = Path.Combine(installPackageFilePath, rootIdmFolderName, heliosAdministraceFolderName, heliosAdministraceFolderName + ".msi");
                        if (!File.Exists(retval))
                            return string.Empty;
                        else
                            return retval;
                    }
                case SyvafenWebIdmProductCode:
                    if (!clientInstallMode)
                        return installPackageFilePath + @"\Install\Identity_Management\" + syvafenWebIdmFolderName + @"\" + syvafenWebIdmFolderName + ".msi";
                    else
                    {
                        retval = Path.Combine(installPackageFilePath, rootIdmFolderName, syvafenWebIdmFolderName, syvafenWebIdmFolderName + ".msi");
                        if (!File.Exists(retval))
                            return string.Empty;
                        else
                            return retval;
                    }
                case SyvafenWsIdmProductCode:
                    if (!clientInstallMode)
                        return installPackageFilePath + @"\Install\Identity_Management\" + syvafenWsIdmFolderName + @"\" + syvafenWsIdmFolderName + ".msi";
                    else
                    {
                        retval = Path.Combine(installPackageFilePath, rootIdmFolderName, syvafenWsIdmFolderName, syvafenWsIdmFolderName + ".msi");
                        if (!File.Exists(retval))
                            return string.Empty;
                        else
                            return retval;
                    }
                case SyvafenWsKzrProductCode:
                    if (!clientInstallMode)
                        return installPackageFilePath + @"\Install\Identity_Management\" + syvafenWsKzrFolderName + @"\" + syvafenWsKzrFolderName + ".msi";
                    else
                    {
                        retval = Path.Combine(installPackageFilePath, rootIdmFolderName, syvafenWsKzrFolderName, syvafenWsKzrFolderName + ".msi");
                        if (!File.Exists(retval))
                            return string.Empty;
                        else
                            return retval;
                    }
                // The POH-BAN-POK package is found by prefix like the main package. Its folder is
                // Install\<folder> in normal mode and <folder> directly in client mode, again
                // matching where the package is copied for the image.
                case PohBanPokProductCode:
                    string packageFolder = string.Empty;
                    if (!clientInstallMode)
                        packageFolder = Path.Combine(installPackageFilePath, @"Install", PohBanPokFolderName);
                    else
                        packageFolder = Path.Combine(installPackageFilePath, PohBanPokFolderName);
                    // A missing folder throws here. Inside ReadCurrentInstallState that ends the
                    // state reading with a logged error.
                    PackageFiles = Directory.GetFiles(packageFolder);
                    foreach (string s in PackageFiles)
                    {
                        if (Path.GetExtension(s).ToLower() == ".msi"
                            && Path.GetFileName(s).ToLower().StartsWith("helios_fenix_vazba_pbp_")
                        )
                        {
                            return s;
                        }
                    }
                    return string.Empty;
                default:
                    return string.Empty;
            }
        }
        #endregion
        #region Naše "hezké" texty
        /// <summary>
        /// Static, so the static detection code can build its error messages too. Unknown product
        /// codes and unknown figures both give an empty string, which then shows as empty quotes in
        /// the logs.
        /// </summary>
        private static string GetProductTitle(string ProductCode, ProductTitleFigure Figure = ProductTitleFigure.SimplyTitle)
        {
            switch (ProductCode)
            {
                case FenixProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "HELIOS Fenix";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze produktu HELIOS Fenix";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze produktu HELIOS Fenix";
                        default:
                            return string.Empty;
                    }
                case HeliosAdministraceProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "HELIOS Administrace";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze produktu HELIOS Administrace";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze produktu HELIOS Administrace";
                        default:
                            return string.Empty;
                    }
                case SyvafenWebIdmProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "HELIOS View";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze produktu HELIOS View";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze produktu HELIOS View";
                        default:
                            return string.Empty;
                    }
                case SyvafenWsIdmProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "Webová služba IDM";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze webové služby IDM";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze webové služby IDM";
                        default:
                            return string.Empty;
                    }
                case SyvafenWsKzrProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "Webová služba KZR";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze webové služby KZR";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze webové služby KZR";
                        default:
                            return string.Empty;
                    }
                case PohBanPokProductCode:
                    switch (Figure)
                    {
                        case ProductTitleFigure.SimplyTitle:
                            return "Vazba POH-BAN-POK";
                        case ProductTitleFigure.RemoveLabel:
                            return "Odebrání předchozí verze vazebních knihoven POH-BAN-POK";
                        case ProductTitleFigure.InstallLabel:
                            return "Instalace nové verze vazebních knihoven POH-BAN-POK";
                        default:
                            return string.Empty;
                    }
                default:
                    return string.Empty;
            }
        }
        #endregion
    }
}
