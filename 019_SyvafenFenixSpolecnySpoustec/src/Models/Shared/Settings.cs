/*
 * Loads and saves the launcher's settings in the Windows registry and keeps them in static holder
 * classes that the rest of the program reads. Per-user values come from HKEY_CURRENT_USER, and
 * install paths and web-link policies come from HKEY_LOCAL_MACHINE. The Read* methods fill the
 * holders from the registry, and the write* methods store single values or the serialized
 * main-window layout. Every registry helper catches exceptions and turns them into a default value
 * or a false result, so a missing key or a denied access never reaches the caller. Several reads
 * and writes depend on Globals.Instance, whose login and connection DSN must be set before they
 * run.
 */
using Syvafen.Fenix.SpolecnySpoustec.Models.Installation;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

public static class Settings
{
    /// <summary>
    /// Root that the current-user write helpers open for writing; it has to exist already, because
    /// they only create the subkeys beneath it.
    /// </summary>
    private const string _HKCURegKeyFenix = @"SOFTWARE\PVT\Fenix\";
    private const string _HKCURegKeyFenixFenixNastaveni = @"SOFTWARE\PVT\Fenix\Fenix\Nastaveni\";
    private const string _HKCURegKeyFenixFenixLayout = @"SOFTWARE\PVT\Fenix\Fenix\Layout\";
    private const string _HKCURegKeyFenixBackupSSP = @"SOFTWARE\PVT\Fenix\Backup\SSP\";
    /// <summary>
    /// Installation key, in two forms: the WOW6432Node path is chosen whenever
    /// Environment.Is64BitOperatingSystem is true.
    /// </summary>
    private const string _HKLMRegKeyInstalace32 = @"SOFTWARE\PVT\Fenix\INSTALACE";
    private const string _HKLMRegKeyInstalace64 = @"SOFTWARE\WOW6432Node\PVT\Fenix\INSTALACE";
    /// <summary>
    /// Policy key for the web-link switches; the 32-bit and 64-bit paths are chosen the same way as
    /// the installation key.
    /// </summary>
    private const string _HKLMRegKeyPolicies32 = @"SOFTWARE\Policies\Syvafen\Fenix";
    private const string _HKLMRegKeyPolicies64 = @"SOFTWARE\WOW6432Node\Policies\Syvafen\Fenix";

    /// <summary>
    /// Filled by ReadInstalledVersion; it stays null until that method runs.
    /// </summary>
    private static Version currentProductVersion;
    public static string ProductName = "Helios Fenix - Společný spouštěč";
    public static string HotlineEmailAddress = "hotline@support.example";

    /// <summary>
    /// Per-user launcher options, held as static state for the whole process; the field
    /// initializers match the defaults used by ReadCurrentUserSpoustecSettings, so values are the
    /// same before and after a read on a machine with no stored keys.
    /// </summary>
    public static class CurrentUserSpoustecSettings
    {
        private static bool sledovatAktualizace = false;
        private static bool oteviratModulyEmbedovane = true;
        private static int stavMenuUlohy = 1;
        private static int startModuleTimeout = 30;
        /// <summary>
        /// Replaced as a whole by ReadCurrentUserSpoustecSettings when a login is known; otherwise
        /// it keeps its previous list.
        /// </summary>
        private static List<string> modulesOrderSetting = new List<string>();

        public static bool SledovatAktualizace
        {
            get { return sledovatAktualizace; }
            set { sledovatAktualizace = value; }
        }

        public static bool OteviratModulyEmbedovane
        {
            get { return oteviratModulyEmbedovane; }
            set { oteviratModulyEmbedovane = value; }
        }

        public static int StavMenuUlohy
        {
            get { return stavMenuUlohy; }
            set { stavMenuUlohy = value; }
        }

        public static int StartModuleTimeout
        {
            get { return startModuleTimeout; }
            set { startModuleTimeout = value; }
        }

        public static List<string> ModulesOrderSetting
        {
            get { return modulesOrderSetting; }
            set { modulesOrderSetting = value; }
        }

        /// <summary>
        /// Backup options read per connection DSN by ReadCurrentUserBackupSettings; the string
        /// fields start empty and the flags start false until that read runs.
        /// </summary>
        public static class DbBackupSettings
        {
            private static string backupPath = "";
            private static string tempPath = "";
            private static string lastBackupFile = "";
            private static string lastBackupTime = "";
            private static bool showBackupDbTabItem = false;
            private static bool showRestoreDbCommand = false;
            private static string admin = "";
            private static string aPwd = "";
            private static bool useWindowsAccount = false;

            /// <summary>
            /// Cesta k adresari pro ulozeni zaloh SS Prace
            /// </summary>
            public static string BackupPath
            {
                get { return backupPath; }
                set { backupPath = value; }
            }

            /// <summary>
            /// Cesta k adresari pro ulozeni docasnych souboru bekupu SS Prace
            /// </summary>
            public static string TempPath
            {
                get { return tempPath; }
                set { tempPath = value; }
            }

            /// <summary>
            /// Cesta k souboru s poslední zálohe SS Prace
            /// </summary>
            public static string LastBackupFile
            {
                get { return lastBackupFile; }
                set { lastBackupFile = value; }
            }

            /// <summary>
            /// Cas posledni zalohy DB SSP
            /// </summary>
            public static string LastBackupTime
            {
                get { return lastBackupTime; }
                set { lastBackupTime = value; }
            }

            /// <summary>
            /// Zobrazi zalozku Zalohovani DB a obnoveni DB v hlavnim nastaveni SS
            /// </summary>
            public static bool ShowBackupDbTabItem
            {
                get { return showBackupDbTabItem; }
                set { showBackupDbTabItem = value; }
            }

            /// <summary>
            /// Zobrazi polozku obnoveni DB v nastaveni SS
            /// </summary>
            public static bool ShowRestoreDbCommand
            {
                get { return showRestoreDbCommand; }
                set { showRestoreDbCommand = value; }
            }

            /// <summary>
            /// Jmeno uzivatele pouziteho pro zalohu a obnoveni DB v SS
            /// </summary>
            public static string Admin
            {
                get { return admin; }
                set { admin = value; }
            }

            /// <summary>
            /// heslo uzivatele pouziteho pro zalohu a obnoveni DB v SS
            /// </summary>
            public static string APwd
            {
                get { return aPwd; }
                set { aPwd = value; }
            }

            /// <summary>
            /// Ma se zalohovat/obnovovat DB pomoci windows ucte z windows serveru?
            /// </summary>
            public static bool UseWindowsAccount
            {
                get { return useWindowsAccount; }
                set { useWindowsAccount = value; }
            }
        }
    }

    /// <summary>
    /// Plain holder for the main window's position, size and maximized state;
    /// getWindowSettingsLayoutString and parseWindowSettingsLayoutString turn it into a registry
    /// string and back.
    /// </summary>
    public class WindowSettings
    {
        private double top;
        private double left;
        private double height;
        private double width;
        private bool maximized;

        public double Top
        {
            get { return top; }
            set { top = value; }
        }

        public double Left
        {
            get { return left; }
            set { left = value; }
        }

        public double Height
        {
            get { return height; }
            set { height = value; }
        }

        public double Width
        {
            get { return width; }
            set { width = value; }
        }

        public bool Maximized
        {
            get { return maximized; }
            set { maximized = value; }
        }
    }

    /// <summary>
    /// Machine-wide installation values read from the installation key by
    /// ReadLocalMachineInstallSettings.
    /// </summary>
    public static class LocalMachineInstallSettings
    {
        private static string dataPath = string.Empty;
        private static string docPath = string.Empty;
        private static string installPath = string.Empty;
        private static string sablonyPath = string.Empty;
        private static bool pouzitCestyZRegistru = false;
        /// <summary>
        /// Default of 2, used when the registry value is missing or is not an integer.
        /// </summary>
        private static int testMsiProductVersion = 2;

        public static string DataPath
        {
            get { return dataPath; }

            set { dataPath = value; }
        }

        public static string DocPath
        {
            get { return docPath; }

            set { docPath = value; }
        }

        public static string InstallPath
        {
            get { return installPath; }

            set { installPath = value; }
        }

        public static string SablonyPath
        {
            get { return sablonyPath; }

            set { sablonyPath = value; }
        }

        public static bool PouzitCestyZRegistru
        {
            get { return pouzitCestyZRegistru; }

            set { pouzitCestyZRegistru = value; }
        }

        public static int TestMsiProductVersion
        {
            get { return testMsiProductVersion; }

            set { testMsiProductVersion = value; }
        }

        public static class UpdateServiceSettings
        {
            private static string lastClientBINPackage = string.Empty;
            private static bool testMode = false;

            public static string LastClientBINPackage
            {
                get { return lastClientBINPackage; }

                set { lastClientBINPackage = value; }
            }

            public static bool TestMode
            {
                get { return testMode; }
                set { testMode = value; }
            }
        }
    }

    /// <summary>
    /// Machine policy flags read by ReadLocalMachineWebLinkPolicySettings; each one stays false
    /// unless the policy value converts to true.
    /// </summary>
    public static class LocalMachineWebLinkPolicySettings
    {

        private static bool zakazatWebAktualizace = false;
        private static bool zakazatWebSkoleni = false;
        private static bool zakazatWebLegislativa = false;
        private static bool zakazatWebDokumentace = false;

        public static bool ZakazatWebAktualizace
        {
            get { return zakazatWebAktualizace; }

            set { zakazatWebAktualizace = value; }
        }

        public static bool ZakazatWebSkoleni
        {
            get { return zakazatWebSkoleni; }

            set { zakazatWebSkoleni = value; }
        }

        public static bool ZakazatWebLegislativa
        {
            get { return zakazatWebLegislativa; }

            set { zakazatWebLegislativa = value; }
        }

        public static bool ZakazatWebDokumentace
        {
            get { return zakazatWebDokumentace; }

            set { zakazatWebDokumentace = value; }
        }
    }

    /// <summary>
    /// Fills CurrentUserSpoustecSettings from the Nastaveni key and then reads the backup settings,
    /// so one call refreshes both holders.
    /// </summary>
    public static void ReadCurrentUserSpoustecSettings()
    {
        int iStavMenuUlohy;
        int iStartModuleTimeout;

        // Only "A", "Y", "1" or "-1" count as true (see convertStringBoolRegistryValue); any other
        // stored text, such as "true", reads as false.
        CurrentUserSpoustecSettings.SledovatAktualizace = convertStringBoolRegistryValue(getCurrentUserSpoustecSettingValue("SledovatAktualizace", "0", _HKCURegKeyFenixFenixNastaveni));
        CurrentUserSpoustecSettings.OteviratModulyEmbedovane = convertStringBoolRegistryValue(getCurrentUserSpoustecSettingValue("OteviratModulyEmbedovane", "1", _HKCURegKeyFenixFenixNastaveni));
        // A stored value that is not an integer, for example "abc", falls back to 1 rather than to
        // 0, which is what TryParse leaves in the out variable on failure.
        if (!int.TryParse(getCurrentUserSpoustecSettingValue("StavMenuUlohy", "1", _HKCURegKeyFenixFenixNastaveni), out iStavMenuUlohy))
        {
            iStavMenuUlohy = 1;
        }
        CurrentUserSpoustecSettings.StavMenuUlohy = iStavMenuUlohy;
        if (!int.TryParse(getCurrentUserSpoustecSettingValue("StartModuleTimeout", "30", _HKCURegKeyFenixFenixNastaveni), out iStartModuleTimeout))
        {
            iStartModuleTimeout = 30;
        }
        CurrentUserSpoustecSettings.StartModuleTimeout = iStartModuleTimeout;
        // The module order is stored per login, under a subkey named after the connection DSN, so
        // without a login the list is not touched.
        if (!string.IsNullOrEmpty(Globals.Instance.LoginPrihlasenehoUzivatele))
        {
            // The value is a '|'-separated list: "A|B|C" gives three entries. A missing value
            // gives the default "", which splits into a list holding one empty string.
            CurrentUserSpoustecSettings.ModulesOrderSetting = getCurrentUserSpoustecSettingValue(Globals.Instance.LoginPrihlasenehoUzivatele, "", @"SOFTWARE\PVT\Fenix\Fenix\Nastaveni\Order\" + Globals.Instance.ConnectionInfo.DSN).Split('|').ToList();
        }
        ReadCurrentUserBackupSettings();
    }

    /// <summary>
    /// Reads the backup options for the current connection; when ConnectionInfo is null, every
    /// DbBackupSettings value keeps what it had before.
    /// </summary>
    public static void ReadCurrentUserBackupSettings()
    {
        if (Globals.Instance.ConnectionInfo != null)
        {
            // The SSP constant ends with a backslash, so this becomes "...\Backup\SSP\<DSN>", and
            // the Users subkey below it holds one value per login.
            string key = _HKCURegKeyFenixBackupSSP + Globals.Instance.ConnectionInfo.DSN;

            CurrentUserSpoustecSettings.DbBackupSettings.BackupPath = getCurrentUserSpoustecSettingValue("BackupPath", "", key);
            CurrentUserSpoustecSettings.DbBackupSettings.TempPath = getCurrentUserSpoustecSettingValue("DBTemp", "", key);
            CurrentUserSpoustecSettings.DbBackupSettings.LastBackupFile = getCurrentUserSpoustecSettingValue("LastBackupFile", "", key);
            CurrentUserSpoustecSettings.DbBackupSettings.LastBackupTime = getCurrentUserSpoustecSettingValue("LastBackupTime", "", key);
            // The per-login value is a level: "0" (also the default when it is missing) hides both
            // items, any other value shows the backup tab, and only "2" also shows the restore
            // command. For example, "1" gives tab true and restore false.
            CurrentUserSpoustecSettings.DbBackupSettings.ShowBackupDbTabItem = getCurrentUserSpoustecSettingValue(Globals.Instance.LoginPrihlasenehoUzivatele, "0", key + "\\Users\\") != "0";
            CurrentUserSpoustecSettings.DbBackupSettings.ShowRestoreDbCommand = getCurrentUserSpoustecSettingValue(Globals.Instance.LoginPrihlasenehoUzivatele, "0", key + "\\Users\\") == "2";
            CurrentUserSpoustecSettings.DbBackupSettings.Admin = getCurrentUserSpoustecSettingValue("Admin", "", key);
            CurrentUserSpoustecSettings.DbBackupSettings.APwd = getCurrentUserSpoustecSettingValue("APwd", "", key);
            CurrentUserSpoustecSettings.DbBackupSettings.UseWindowsAccount = getCurrentUserSpoustecSettingValue("UseWindowsAccount", "0", key) != "0";
        }
    }

    /// <summary>
    /// Reads the installation paths and test switches from the machine key, then the update-service
    /// values through AutoUpdatesTools.
    /// </summary>
    public static void ReadLocalMachineInstallSettings()
    {
        int iTestMsiProductVersion;

        LocalMachineInstallSettings.DataPath = getLocalMachineInstallSettingValue("Data", "", "");
        LocalMachineInstallSettings.DocPath = getLocalMachineInstallSettingValue("Doc", "", "");
        LocalMachineInstallSettings.InstallPath = getLocalMachineInstallSettingValue("Path", "", "");
        LocalMachineInstallSettings.SablonyPath = getLocalMachineInstallSettingValue("Sablony", "", "");
        // getLocalMachineInstallSettingValue takes the subkey before the default, so the empty
        // second argument reads from the installation key itself and "0" is the default.
        LocalMachineInstallSettings.PouzitCestyZRegistru = convertStringBoolRegistryValue(getLocalMachineInstallSettingValue("PouzitCestyZRegistru", "", "0"));
        if (!int.TryParse(getLocalMachineInstallSettingValue("TestMsiProductVersion", "", "2"), out iTestMsiProductVersion))
        {
            iTestMsiProductVersion = 2;
        }
        LocalMachineInstallSettings.TestMsiProductVersion = iTestMsiProductVersion;
        // These two values come from the key the update service writes them to.
        LocalMachineInstallSettings.UpdateServiceSettings.LastClientBINPackage = AutoUpdatesTools.getLocalMachineUpdateServiceSettingValue("LastClientBINPackage", "");
        LocalMachineInstallSettings.UpdateServiceSettings.TestMode = convertStringBoolRegistryValue(AutoUpdatesTools.getLocalMachineUpdateServiceSettingValue("TestMode", "0"));
    }

    /// <summary>
    /// Each flag is false unless its policy value is present and converts to true.
    /// </summary>
    public static void ReadLocalMachineWebLinkPolicySettings()
    {
        LocalMachineWebLinkPolicySettings.ZakazatWebAktualizace = convertStringBoolRegistryValue(getLocalMachineWebLinkPolicyValue("ZakazatWebAktualizace", "0"));
        LocalMachineWebLinkPolicySettings.ZakazatWebSkoleni = convertStringBoolRegistryValue(getLocalMachineWebLinkPolicyValue("ZakazatWebSkoleni", "0"));
        LocalMachineWebLinkPolicySettings.ZakazatWebLegislativa = convertStringBoolRegistryValue(getLocalMachineWebLinkPolicyValue("ZakazatWebLegislativa", "0"));
        LocalMachineWebLinkPolicySettings.ZakazatWebDokumentace = convertStringBoolRegistryValue(getLocalMachineWebLinkPolicyValue("ZakazatWebDokumentace", "0"));
    }

    /// <summary>
    /// Returns the named value as a string from an HKCU subkey. The default is returned when the
    /// key is missing, when the value is missing (through the GetValue overload) or when any
    /// exception occurs.
    /// </summary>
    public static string getCurrentUserSpoustecSettingValue(string name, string defaultValue = "", string subKeyName = _HKCURegKeyFenixFenixNastaveni)
    {
        try
        {
            RegistryKey registryKey = Registry.CurrentUser.OpenSubKey(subKeyName);

            if (registryKey == null)
            {
                return defaultValue;
            }
            return registryKey.GetValue(name, defaultValue).ToString();
        }
        catch
        {
            return defaultValue;
        }
    }

    /// <summary>
    /// Reads the saved main-window layout. If the Layout key is missing, or reading fails, it
    /// returns GetDefaultMainWindowSettings.
    /// </summary>
    public static WindowSettings getCurrentUserSpoustecLayoutValue()
    {
        try
        {
            RegistryKey registryKey = Registry.CurrentUser.OpenSubKey(_HKCURegKeyFenixFenixLayout);

            if (registryKey == null)
            {
                return GetDefaultMainWindowSettings();
            }
            // When the key exists but has no SpolecnySpoustec value, the default layout is
            // serialized as the fallback and then parsed back, which gives the same defaults.
            return parseWindowSettingsLayoutString(registryKey.GetValue("SpolecnySpoustec", getWindowSettingsLayoutString(GetDefaultMainWindowSettings())).ToString());
        }
        catch
        {
            return GetDefaultMainWindowSettings();
        }
    }

    /// <summary>
    /// Parses "maximized|left|top|width|height". Each field is handled on its own, so a missing or
    /// bad field falls back to the default value only for that field. For example, "1|10|20" gives
    /// maximized, Left 10, Top 20, Width 1200 and Height 800.
    /// </summary>
    private static WindowSettings parseWindowSettingsLayoutString(string windowSettingsLayoutString)
    {
        string[] arrParams;
        WindowSettings wsRetVal = new WindowSettings();
        WindowSettings wsDefault = GetDefaultMainWindowSettings();

        try
        {
            // Split throws only on a null string, and in that case the whole default layout is
            // returned.
            arrParams = windowSettingsLayoutString.Split('|');
        }
        catch
        {
            return wsDefault;
        }
        try
        {
            // Accepts Czech and English spellings of yes and no, case-insensitive and trimmed; any
            // other text keeps the default, which is not maximized.
            switch (arrParams[0].ToLower().Trim())
            {
                case "ano":
                case "pravda":
                case "true":
                case "-1":
                case "1":
                case "a":
                case "t":
                case "y":
                    wsRetVal.Maximized = true;
                    break;
                case "ne":
                case "nepravda":
                case "false":
                case "0":
                case "f":
                case "n":
                    wsRetVal.Maximized = false;
                    break;
                default:
                    wsRetVal.Maximized = wsDefault.Maximized;
                    break;
            }
        }
        catch
        {
            wsRetVal.Maximized = wsDefault.Maximized;
        }
        // Indexing past the end of a short string throws IndexOutOfRangeException, and the catch
        // turns that into the default; a field that does not parse uses the default through the
        // else branch.
        try
        {
            if (double.TryParse(arrParams[1], out double dPom))
            {
                wsRetVal.Left = dPom;
            }
            else
            {
                wsRetVal.Left = wsDefault.Left;
            }
        }
        catch
        {
            wsRetVal.Left = wsDefault.Left;
        }
        try
        {
            if (double.TryParse(arrParams[2], out double dPom))
            {
                wsRetVal.Top = dPom;
            }
            else
            {
                wsRetVal.Top = wsDefault.Top;
            }
        }
        catch
        {
            wsRetVal.Top = wsDefault.Top;
        }
        try
        {
            if (double.TryParse(arrParams[3], out double dPom))
            {
                wsRetVal.Width = dPom;
            }
            else
            {
                wsRetVal.Width = wsDefault.Width;
            }
        }
        catch
        {
            wsRetVal.Width = wsDefault.Width;
        }
        try
        {
            if (double.TryParse(arrParams[4], out double dPom))
            {
                wsRetVal.Height = dPom;
            }
            else
            {
                wsRetVal.Height = wsDefault.Height;
            }
        }
        catch
        {
            wsRetVal.Height = wsDefault.Height;
        }
        return wsRetVal;
    }

    /// <summary>
    /// Built fresh on each call, so callers can change the returned object without touching any
    /// shared default.
    /// </summary>
    public static WindowSettings GetDefaultMainWindowSettings()
    {
        WindowSettings retVal = new WindowSettings();

        retVal.Maximized = false;
        retVal.Left = 150;
        retVal.Top = 80;
        retVal.Width = 1200;
        retVal.Height = 800;
        return retVal;
    }

    /// <summary>
    /// Case-insensitive after ToUpper and Trim, so " y " is true; every other value, including
    /// "TRUE" and the empty string, is false. A null argument would throw here.
    /// </summary>
    private static bool convertStringBoolRegistryValue(string originalValue)
    {
        originalValue = originalValue.ToUpper().Trim();
        return originalValue == "A" || originalValue == "Y" || originalValue == "1" || originalValue == "-1";
    }

    /// <summary>
    /// Writes a string value under SOFTWARE\PVT\Fenix\Fenix\Nastaveni, plus the optional subKeyName
    /// path, creating any missing subkeys. For example, "Order\DSN1" creates Order and DSN1. It
    /// returns false on any failure, including a missing root key.
    /// </summary>
    public static bool writeCurrentUserSpoustecSettingValue(string name, string value, string subKeyName = "")
    {
        try
        {
            using RegistryKey registryKey = createAllRegistrySubkeys(@"Fenix\Nastaveni\" + subKeyName, _HKCURegKeyFenix, Registry.CurrentUser);
            registryKey.SetValue(name, value);
            return true;
        }
        catch
        {
            return false;
        }
    }

    /// <summary>
    /// Saves the layout string under Fenix\Layout, creating both subkeys if needed. The
    /// SOFTWARE\PVT\Fenix root must already exist, or the null key throws and the method returns
    /// false.
    /// </summary>
    public static bool writeCurrentUserSpoustecLayoutValue(WindowSettings windowSettings)
    {
        try
        {
            using (RegistryKey? registryKeyPom = Registry.CurrentUser.OpenSubKey(_HKCURegKeyFenix, writable: true))
            {
                using RegistryKey? registryKeyPom2 = registryKeyPom.CreateSubKey("Fenix");
                using RegistryKey registryKey = registryKeyPom2.CreateSubKey("Layout");
                registryKey.SetValue("SpolecnySpoustec", getWindowSettingsLayoutString(windowSettings));
            }
            return true;
        }
        catch
        {
            return false;
        }
    }

    /// <summary>
    /// Stores a backup value under Backup\SSP\&lt;DSN&gt; and creates the DSN subkey when it is
    /// absent. The Backup\SSP key itself must already exist, or the call returns false.
    /// </summary>
    public static bool writeCurrentUserSpoustecBackupValue(string name, string value)
    {
        try
        {
            using RegistryKey? registryKeyPom = Registry.CurrentUser.OpenSubKey(_HKCURegKeyFenixBackupSSP, writable: true);
            using RegistryKey registryKey = registryKeyPom.CreateSubKey(Globals.Instance.ConnectionInfo.DSN);
            registryKey.SetValue(name, value);
            return true;
        }
        catch
        {
            return false;
        }
    }

    /// <summary>
    /// Removes a value from the same DSN subkey that writeCurrentUserSpoustecBackupValue uses.
    /// </summary>
    public static bool removeCurrentUserSpoustecBackupValue(string name)
    {
        try
        {
            using RegistryKey? registryKeyPom = Registry.CurrentUser.OpenSubKey(_HKCURegKeyFenixBackupSSP, writable: true);
            using RegistryKey registryKey = registryKeyPom.CreateSubKey(Globals.Instance.ConnectionInfo.DSN);
            // This DeleteValue overload throws when the value does not exist, so removing a
            // missing name returns false.
            registryKey.DeleteValue(name);
            return true;
        }
        catch
        {
            return false;
        }
    }

    /// <summary>
    /// Opens rootKey under rootReg for writing and creates each backslash-separated segment of
    /// subKey below it, one level at a time. It returns the deepest key, or null if anything
    /// throws, for example when rootKey does not exist.
    /// </summary>
    private static RegistryKey createAllRegistrySubkeys(string subKey, string rootKey, RegistryKey rootReg)
    {
        RegistryKey retVal = rootReg;

        try
        {
            retVal = retVal.OpenSubKey(rootKey, writable: true);
            // Empty segments from leading, trailing or doubled backslashes are skipped, so
            // "Fenix\Nastaveni\" adds only two levels.
            foreach (string item in subKey.Split('\\'))
            {
                if (item != string.Empty)
                {
                    retVal = retVal.CreateSubKey(item);
                }
            }
        }
        catch (Exception)
        {
            return null;
        }
        return retVal;
    }

    /// <summary>
    /// Produces the format that parseWindowSettingsLayoutString reads, for example
    /// "0|150|80|1200|800" for the defaults.
    /// </summary>
    private static string getWindowSettingsLayoutString(WindowSettings windowSettings)
    {
        StringBuilder retVal = new StringBuilder();

        retVal.Append(windowSettings.Maximized ? "1" : "0");
        retVal.Append('|');
        // The doubles are appended with the current culture, and double.TryParse reads them with
        // the current culture too, so a saved layout parses back correctly under the same culture
        // settings.
        retVal.Append(windowSettings.Left);
        retVal.Append('|');
        retVal.Append(windowSettings.Top);
        retVal.Append('|');
        retVal.Append(windowSettings.Width);
        retVal.Append('|');
        retVal.Append(windowSettings.Height);
        return retVal.ToString();
    }

    /// <summary>
    /// Reads a value from the installation key, or from one of its subkeys when subKeyName is not
    /// empty. A missing key, a missing value or any exception gives defaultValue.
    /// </summary>
    public static string getLocalMachineInstallSettingValue(string name, string subKeyName = "", string defaultValue = "")
    {
        try
        {
            using RegistryKey pomReg = Registry.LocalMachine.OpenSubKey(Environment.Is64BitOperatingSystem ? _HKLMRegKeyInstalace64 : _HKLMRegKeyInstalace32);
            // A missing subkey returns the default directly, while a missing installation key
            // makes pomReg null, and the resulting exception is caught below.
            if (subKeyName != string.Empty)
            {
                using RegistryKey regKey = pomReg.OpenSubKey(subKeyName);
                if (regKey != null)
                {
                    return regKey.GetValue(name, defaultValue).ToString();
                }
                return defaultValue;
            }
            return pomReg.GetValue(name, defaultValue).ToString();
        }
        catch
        {
            return defaultValue;
        }
    }

    /// <summary>
    /// Reads one value from the policy key; a missing key, a missing value or any failure gives
    /// defaultValue.
    /// </summary>
    public static string getLocalMachineWebLinkPolicyValue(string name, string defaultValue = "")
    {
        try
        {
            using RegistryKey registryKey = Registry.LocalMachine.OpenSubKey(Environment.Is64BitOperatingSystem ? _HKLMRegKeyPolicies64 : _HKLMRegKeyPolicies32);

            if (registryKey == null)
            {
                return defaultValue;
            }

            return registryKey.GetValue(name, defaultValue).ToString();
        }
        catch
        {
            return defaultValue;
        }
    }

    /// <summary>
    /// Sets CurrentProductVersion from InstallationTools; until this runs, the version is null.
    /// </summary>
    public static void ReadInstalledVersion()
    {
        CurrentProductVersion = InstallationTools.GetActualFenixVersion();
    }

    public static Version CurrentProductVersion
    {
        get
        {
            return currentProductVersion;
        }

        set
        {
            currentProductVersion = value;
        }
    }
}
