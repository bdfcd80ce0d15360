/*
 * Loads two configurations into static properties and builds command lines for upgrade and backup
 * runs, one database entry at a time. ReadConfiguration must run before any method that takes a
 * DbIndex, because those methods index Configuration.databases directly without checks.
 * Client-install parameters are gathered in memory by WriteClientInstallParam, which loads the
 * client file lazily the first time. WriteClientInstallConfiguration then saves them, and
 * CopyClientInstallConfigurationToNewVersion writes a copy to a new install path. Stored passwords
 * go through a length-prefixed hex form and a repeating-key XOR, and connection strings are kept
 * with their password masked.
 */
using System;
using System.Linq;
using System.Text;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Net.NetworkInformation;
using System.Management;
using System.Security;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UpdateService
{
    static class ConfigurationManager
    {
        /// <summary>
        /// Result states that ReadConfiguration and ReadClientInstallConfiguration return; the
        /// caller decides what a non-success state means.
        /// </summary>
        public enum ConfigurationLoadnigStateEnum { SuccessfullyLoaded, ConfigFileLoadingError, ConfigFileNotExists, ConfigFileFolderNotAvailable };
        /// <summary>
        /// Chooses the branch in WriteClientInstallParam, and with it the runtime type that
        /// ParamValue must have.
        /// </summary>
        public enum ClientInstallConfigParamEnum { PackageBIN, NewVersion, DBConnect, LicenceID };

        /// <summary>
        /// Filled only by ReadConfiguration; it stays null until that call, and GetDatabasesCount
        /// is the only reader here that tolerates null.
        /// </summary>
        public static configuration Configuration { get; private set; }
        /// <summary>
        /// Shared client-install state: set by ReadClientInstallConfiguration (possibly to null),
        /// built up by WriteClientInstallParam, cleared by ResetClientInstallConfiguration.
        /// </summary>
        public static ClientInstallConfig ClientInstallConfiguration { get; private set; }

        /// <summary>
        /// Key whose characters are cycled over by SimpleXorCrypt; changing it makes every password
        /// already stored in XOR form decode differently.
        /// </summary>
        private const string EncryptKey = "ENCRYPTION-KEY-PLACEHOLDER";

        public static ConfigurationLoadnigStateEnum ReadConfiguration()
        {
            configuration result;
            ConfigurationLoadnigStateEnum readState;
            // An empty path means the ProgramData folder could not be provided, and the file is
            // then not read at all.
            string bINFolderPath = SystemSupport.EnsureFolderInProgramData(@"BIN\NET");
            if (bINFolderPath == string.Empty)
            {
                result = new configuration();
                readState = ConfigurationLoadnigStateEnum.ConfigFileFolderNotAvailable;
            }
            else
            {
                // The serializer sets readState through the out parameter; this method passes it
                // back to the caller unchanged.
                result = ConfigurationSerializer.GetConfiguration(Path.Combine(bINFolderPath, "Syvafen.Fenix.UpdateService.config"), out readState);
            }
            // Falls back to the repository's active database only when the file lists no databases
            // and that database has a non-null, non-empty server and name.
            if (result.databases.Count() == 0 && Repository.ActConnDB != null && Repository.ActConnDB.Server != null && Repository.ActConnDB.Name != null &&
                !string.Equals(Repository.ActConnDB.Server, string.Empty) && !string.Equals(Repository.ActConnDB.Name, string.Empty))
            {
                result.databases = result.databases.Append(Repository.ActConnDB).ToArray();
            }
            Configuration = result;
            return readState;
        }

        /// <summary>
        /// Catches any exception, so it returns 0 when Configuration or its databases array is
        /// still null, for example before ReadConfiguration has run.
        /// </summary>
        public static int GetDatabasesCount()
        {
            try
            {
                return Configuration.databases.Length;
            }
            catch (Exception)
            {
                return 0;
            }
        }

        /// <summary>
        /// DbIndex must be within 0..GetDatabasesCount()-1; an out-of-range index throws rather
        /// than returning false.
        /// </summary>
        public static bool IsSetBackupForDB(int DbIndex)
        {
            if (Configuration.databases[DbIndex].MakeBackup == databaseMakeBackup.yes)
                return true;
            else
                return false;
        }

        public static string GetUpgradeCommandLine(int DbIndex)
        {
            // The five fields go on the command line as read from the configuration, joined by
            // semicolons, in this order: ODBC, DbLogin, DbPwd, ULogin, UPwd. Example: "-a:auto_run
            // -p:dsn;sa;pw;user;upw -l:<LogID> -h:".
            string result = "-a:auto_run -p:" +
                             Configuration.databases[DbIndex].ODBC + ";" +
                             Configuration.databases[DbIndex].DbLogin + ";" +
                             Configuration.databases[DbIndex].DbPwd + ";" +
                             Configuration.databases[DbIndex].ULogin + ";" +
                             Configuration.databases[DbIndex].UPwd + " -l:" +
                             LoggingSupport.LogID + " -h:";
            return result;
        }

        public static string GetUpgradeCommandLineWithSession(int DbIndex)
        {
            // Same five fields as GetUpgradeCommandLine. Here they are handed to a session as hex
            // text, and the command line carries only a session reference.
            SessionVaultClientProperties serviceEnvironment = new SessionVaultClientProperties();

            string commandLine = Configuration.databases[DbIndex].ODBC + ";" +
                                 Configuration.databases[DbIndex].DbLogin + ";" +
                                 Configuration.databases[DbIndex].DbPwd + ";" +
                                 Configuration.databases[DbIndex].ULogin + ";" +
                                 Configuration.databases[DbIndex].UPwd;
            serviceEnvironment.CreateSession(StringToHexaConvertor.TextToHexa(commandLine));
            // Replaces the credentials with "¤|SessionId|Nonce". A reader of -p needs the session
            // and nonce to recover the real values.
            commandLine = "¤" +
                "|" + serviceEnvironment.SessionId.Trim() +
                "|" + serviceEnvironment.Nonce.Trim();
            string result = "-a:auto_run -p:" + commandLine + " -l:" + LoggingSupport.LogID + " -h:";
            return result;
        }

        public static string GetBackupCommandLine(int DbIndex)
        {
            // Each string field is trimmed, so a null Server, Name, folder or DbLogin throws
            // NullReferenceException. The password is first converted from its hex form, then
            // passed through the XOR.
            string result = "-a:backup_auto_run -s:" + Configuration.databases[DbIndex].Server.Trim() +
                                               " -d:" + Configuration.databases[DbIndex].Name.Trim() +
                                               " -z:" + TreatPathToCmdLine(Configuration.databases[DbIndex].BackupFolder.Trim()) +
                                               " -t:" + TreatPathToCmdLine(Configuration.databases[DbIndex].TempFolder.Trim()) +
                                               " -u:" + Configuration.databases[DbIndex].DbLogin.Trim() +
                                               " -p:" + SimpleXorCrypt(ConvertFromHexPwd(Configuration.databases[DbIndex].DbPwd)) +
                                               " -l:" + LoggingSupport.LogID + " -h:1";
            return result;
        }

        public static string GetBackupCommandLineWithSession(int DbIndex)
        {
            SessionVaultClientProperties serviceEnvironment = new SessionVaultClientProperties();

            // Builds the full option set, including the decoded password, and moves it into the
            // session. The visible line keeps only the action, the -x session reference, the log
            // ID and -h:1.
            string commandLine = "-s:" + Configuration.databases[DbIndex].Server.Trim() +
                                 " -d:" + Configuration.databases[DbIndex].Name.Trim() +
                                 " -z:" + TreatPathToCmdLine(Configuration.databases[DbIndex].BackupFolder.Trim()) +
                                 " -t:" + TreatPathToCmdLine(Configuration.databases[DbIndex].TempFolder.Trim()) +
                                 " -u:" + Configuration.databases[DbIndex].DbLogin.Trim() +
                                 " -p:" + SimpleXorCrypt(ConvertFromHexPwd(Configuration.databases[DbIndex].DbPwd));
            serviceEnvironment.CreateSession(StringToHexaConvertor.TextToHexa(commandLine));
            commandLine = "¤" +
                                 "|" + serviceEnvironment.SessionId.Trim() +
                                 "|" + serviceEnvironment.Nonce.Trim();
            string result = "-a:backup_auto_run -x:" + commandLine + " -l:" + LoggingSupport.LogID + " -h:1";
            return result;
        }

        /// <summary>
        /// Ensures one trailing backslash, then quotes the path and adds a second backslash before
        /// the closing quote. Example: C:\Temp becomes "C:\Temp\\". Under the usual Windows
        /// argument rules, two backslashes before a quote read as one backslash, so the quote still
        /// closes the argument.
        /// </summary>
        private static string TreatPathToCmdLine(string InputPath)
        {
            if (!InputPath.EndsWith("\\"))
                InputPath += "\\";
            InputPath = "\"" + InputPath + "\\\"";
            return InputPath;
        }

        /// <summary>
        /// Expects two decimal digits giving the count of hex digits, followed by those digits,
        /// which are read in pairs. Example: "06414243" gives length 6, then hex 41 42 43, then
        /// bytes 0x41 0x42 0x43 decoded as ASCII.
        /// </summary>
        public static string ConvertFromHexPwd(string hexPwd)
        {
            int PwdLength = int.Parse(hexPwd.Substring(0, 2));
            hexPwd = hexPwd.Substring(2, PwdLength);
            // Takes the even offsets 0, 2, 4 … below PwdLength, so each pair of hex digits becomes
            // one byte; an odd PwdLength leaves its last digit unread.
            byte[] data = Enumerable.Range(0, PwdLength)
                             .Where(x => x % 2 == 0)
                             .Select(x => Convert.ToByte(hexPwd.Substring(x, 2), 16))
                             .ToArray();
            return Encoding.ASCII.GetString(data);
        }

        /// <summary>
        /// Produces the format that ConvertFromHexPwd reads: the decimal count of hex digits
        /// followed by uppercase hex. Example: "AB" becomes "44142".
        /// </summary>
        private static string ConvertToHexPwd(string ascPwd)
        {
            byte[] data = Encoding.ASCII.GetBytes(ascPwd);
            StringBuilder hexString = new StringBuilder(data.Length * 2);
            foreach (byte b in data)
            {
                hexString.AppendFormat("{0:x2}", b);
            }
            string hexStr = (data.Length * 2).ToString() + hexString.ToString().ToUpper();
            return hexStr;
        }

        /// <summary>
        /// Applies a repeating-key XOR one character at a time. Because XOR undoes itself, running
        /// the output through it again returns the input, so this one method both encrypts and
        /// decrypts. Characters outside ASCII become '?' before the XOR.
        /// </summary>
        public static string SimpleXorCrypt(string inputText)
        {
            int keyLng = EncryptKey.Length;
            int pos;
            byte[] key = null;
            byte[] input = null;
            string inByteText = null;
            string keyByteText = null;
            string resultStr = string.Empty;
            for (int i = 1; i <= inputText.Length; i++)
            {
                // Positions are 1-based. When i is a multiple of the key length, the remainder is
                // 0 and is raised to keyLng, so key characters repeat in order. Example with key
                // length 4: i=4 uses key index 3, and i=5 uses index 0.
                pos = i % keyLng;
                if (i % keyLng == 0)
                    pos -= keyLng * -1;
                keyByteText = EncryptKey.Substring(pos - 1, 1);
                key = Encoding.ASCII.GetBytes(keyByteText);
                inByteText = inputText.Substring(i - 1, 1);
                input = Encoding.ASCII.GetBytes(inByteText);
                input[0] = (byte)(input[0] ^ key[0]);
                inByteText = Encoding.ASCII.GetString(input);
                resultStr += inByteText;
            }
            return resultStr;
        }

        public static ConfigurationLoadnigStateEnum ReadClientInstallConfiguration()
        {
            ConfigurationLoadnigStateEnum readState;
            // Can leave ClientInstallConfiguration null when the file cannot be loaded;
            // WriteClientInstallParam checks for exactly that afterwards.
            ClientInstallConfiguration = ConfigurationSerializer.GetClientInstallConfiguration(
                            Path.Combine(InstallationTools.InstalledProductTargetPathFenix, @"BIN\NET\Syvafen.Fenix.UpdateService.Client.config"),
                            out readState);
            return readState;
        }

        public static void WriteClientInstallParam(object ParamValue, ClientInstallConfigParamEnum ParamKind)
        {
            // Loads from the file only when nothing is in memory yet; later calls in the same run
            // add to the existing in-memory object.
            if (ClientInstallConfiguration == null)
            {
                ReadClientInstallConfiguration();
                var oldClientInstallConfiguration = ClientInstallConfiguration;
                // no install config client file loaded
                if (ClientInstallConfiguration == null)
                {
                    ClientInstallConfiguration = new ClientInstallConfig()
                    {
                        PackageBIN = new PackageBIN() { link = string.Empty, ProductVersion = string.Empty, PatchNumber = string.Empty},
                        NewVersion = new NewVersion() { path = string.Empty, ProductVersion = string.Empty, PatchNumber = string.Empty}
                    };
                }
                else // some install config client file loaded
                {
                    // Keeps only PackageBIN and NewVersion from the file. Licence IDs and DB
                    // connections from the file are not carried over, so those lists hold only
                    // what is added after this load.
                    ClientInstallConfiguration = new ClientInstallConfig()
                    {
                        NewVersion = oldClientInstallConfiguration.NewVersion,
                        PackageBIN = oldClientInstallConfiguration.PackageBIN
                    };
                }
            }
            switch (ParamKind)
            {
                case ClientInstallConfigParamEnum.PackageBIN:
                    // ParamValue must be an InstalPackageParams for this branch and the NewVersion
                    // branch; any other type throws InvalidCastException.
                    UpdateService.InstalPackageParams bINPackageParams = (UpdateService.InstalPackageParams)ParamValue;
                    ClientInstallConfiguration.PackageBIN = new PackageBIN() 
                                { 
                                  link = bINPackageParams.PackageFilePath,
                                  ProductVersion = bINPackageParams.ProductVersion,
                                  PatchNumber = bINPackageParams.PatchNumber
                                };
                    break;
                case ClientInstallConfigParamEnum.NewVersion:
                    UpdateService.InstalPackageParams newVersionParams = (UpdateService.InstalPackageParams)ParamValue;
                    ClientInstallConfiguration.NewVersion = new NewVersion()
                                {
                                  path = newVersionParams.PackageFilePath,
                                  ProductVersion = newVersionParams.ProductVersion,
                                  PatchNumber = newVersionParams.PatchNumber 
                                };
                    break;
                case ClientInstallConfigParamEnum.DBConnect:
                    if (ClientInstallConfiguration.DBConnects == null)
                    {
                        ClientInstallConfiguration.DBConnects = new DBConnect[0];
                    }
                    DBConnect newDbConnect = (DBConnect)ParamValue;
                    // Changes the caller's DBConnect object too: its ConnectString keeps the
                    // masked password from here on.
                    newDbConnect.ConnectString = maskPasswordInConnectString(newDbConnect.ConnectString);
                    bool alreadySavedConnectString = false;
                    // Compares trimmed, lowercase, already-masked strings. Two connections that
                    // differ only in password or letter case therefore count as the same, and only
                    // the first one is kept.
                    foreach (DBConnect connStr in ClientInstallConfiguration.DBConnects)
                    {
                        if (connStr.ConnectString.ToLower().Trim() == newDbConnect.ConnectString.ToLower().Trim())
                        {
                            alreadySavedConnectString = true;
                            break;
                        }
                    }
                    if (!alreadySavedConnectString)
                    {
                        int newIndex = ClientInstallConfiguration.DBConnects.Count() + 1;
                        DBConnect[] dbConnects = ClientInstallConfiguration.DBConnects;
                        // Array.Resize allocates a new array and updates only the local variable,
                        // so it is assigned back to the property before the new slot is written.
                        // Example: 2 entries become length 3, and the new item goes to index 2.
                        Array.Resize(ref dbConnects, newIndex);
                        ClientInstallConfiguration.DBConnects = dbConnects;
                        ClientInstallConfiguration.DBConnects[newIndex - 1] = newDbConnect;
                    }
                    break;
                case ClientInstallConfigParamEnum.LicenceID:
                    if (ClientInstallConfiguration.LicenceIDs == null)
                    {
                        ClientInstallConfiguration.LicenceIDs = new string[0];
                    }
                    string NewLicenceID = (string)ParamValue;
                    bool alreadySavedLicenceID = false;
                    foreach (string licID in ClientInstallConfiguration.LicenceIDs)
                    {
                        // Same duplicate rule as for connections: IDs that differ only in letter
                        // case or surrounding spaces are stored once.
                        if (licID.ToLower().Trim() == NewLicenceID.ToLower().Trim())
                        {
                            alreadySavedLicenceID = true;
                            break;
                        }
                    }
                    if (!alreadySavedLicenceID)
                    {
                        int newIndex = ClientInstallConfiguration.LicenceIDs.Count() + 1;
                        string[] licenceIDs = ClientInstallConfiguration.LicenceIDs;
                        Array.Resize(ref licenceIDs, newIndex);
                        ClientInstallConfiguration.LicenceIDs = licenceIDs;
                        ClientInstallConfiguration.LicenceIDs[newIndex - 1] = NewLicenceID;
                    }
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// Finds the first "password=" regardless of case and keeps text up to and including it (9
        /// characters). Its value up to the next ';', or to the end, becomes "*****". Example:
        /// "Server=s;Password=abc;Db=d" becomes "Server=s;Password=*****;Db=d".
        /// </summary>
        private static string maskPasswordInConnectString(string value)
        {
            int startPos = value.ToLower().IndexOf("password=");
            if (startPos >= 0)
            {
                int endPos = value.IndexOf(";", startPos + 1);
                if (endPos < 0)
                    endPos = value.Length;
                return value.Substring(0, startPos + 9) + "*****" + value.Substring(endPos);
            }
            else
                return value;
        }

        /// <summary>
        /// Inverse of maskPasswordInConnectString: decodes encPwd from hex and XOR form, then
        /// splices it over whatever follows the first "password=". A string without that key comes
        /// back unchanged.
        /// </summary>
        private static string returnPasswordToConnectString(string connStr, string encPwd)
        {
            string unMaskedPwd = SimpleXorCrypt(ConvertFromHexPwd(encPwd));
            int startPos = connStr.ToLower().IndexOf("password=");
            if (startPos >= 0)
            {
                int endPos = connStr.IndexOf(";", startPos + 1);
                if (endPos < 0)
                    endPos = connStr.Length;
                return connStr.Substring(0, startPos + 9) + unMaskedPwd + connStr.Substring(endPos);
            }
            else
                return connStr;
        }

        /// <summary>
        /// Relies on DbPwd holding the password in the length-prefixed hex, XOR-encrypted form that
        /// the decode expects.
        /// </summary>
        public static string ConnectStringWithPassword(DBConnect DBc)
        {
            return returnPasswordToConnectString(DBc.ConnectString, DBc.DbPwd);
        }

        /// <summary>
        /// Returns a separate array, so changing it does not change the stored list. It throws if
        /// ClientInstallConfiguration or its LicenceIDs is null.
        /// </summary>
        public static string[] getLicenceIDsFromClientInstallConfig()
        {
            string[] result = new string[0];
            foreach (string NewLicenceID in ClientInstallConfiguration.LicenceIDs)
            {
                int newIndex = result.Length + 1;
                Array.Resize(ref result, newIndex);
                result[newIndex - 1] = NewLicenceID;
            }
            return result;
        }

        public static void WriteClientInstallConfiguration()
        {
            try
            {
                // Fills null PackageBIN and NewVersion values with empty strings before saving, so
                // those elements are present in the written file.
                SetDefaultClientInstallConfiguration();
                string ConfigFile = Path.Combine(InstallationTools.InstalledProductTargetPathFenix, @"BIN\NET\Syvafen.Fenix.UpdateService.Client.config");
                // The old file is deleted first; if saving then fails, the file is gone and the
                // error is only logged, not thrown.
                if (File.Exists(ConfigFile))
                    File.Delete(ConfigFile);
                ConfigurationSerializer.SetClientInstallConfiguration(ConfigFile, ClientInstallConfiguration);
            }
            catch (Exception E)
            {
                StringBuilder sb = new StringBuilder();
                sb.AppendLine("Chyba při pokusu o uložení parametrů instalace stanice klientů!");
                sb.AppendLine("\tMetoda: \"" + MethodBase.GetCurrentMethod().DeclaringType.Name + "." + MethodBase.GetCurrentMethod().Name + "\"");
                sb.AppendLine("\tText chyby:\r\n" + E.Message);
                LoggingSupport.WriteLog(sb.ToString(), LoggingSupport.LogMessageLevel.Error);
            }
        }

        public static void CopyClientInstallConfigurationToNewVersion(string newTargetSourceInstallPath)
        {
            try
            {
                // The target path comes from the new install location plus the folder name
                // returned by SystemSupport, not from the current install path.
                string confFileName = Path.Combine(newTargetSourceInstallPath,
                                                      SystemSupport.GetProgramFilesAdminFolderName(newTargetSourceInstallPath) +
                                                      @"\PVT\Fenix\Bin\NET\Syvafen.Fenix.UpdateService.Client.config");
                if (File.Exists(confFileName))
                    File.Delete(confFileName);

                // Clone is a MemberwiseClone, so the copy shares the LicenceIDs and DBConnects
                // arrays with the current configuration. Only PackageBIN and NewVersion are
                // replaced, and only on the copy. A null ClientInstallConfiguration throws here,
                // and the exception is logged.
                ClientInstallConfig newVersionClientInstallConfiguration = (ClientInstallConfig)ClientInstallConfiguration.Clone();
                newVersionClientInstallConfiguration.PackageBIN = new PackageBIN() {  link = string.Empty, ProductVersion = string.Empty, PatchNumber = string.Empty };
                newVersionClientInstallConfiguration.NewVersion = new NewVersion() { path = string.Empty, ProductVersion = string.Empty, PatchNumber = string.Empty };
                ConfigurationSerializer.SetClientInstallConfiguration(confFileName, newVersionClientInstallConfiguration);
            }
            catch (Exception E)
            {
                StringBuilder sb = new StringBuilder();
                sb.AppendLine("Chyba při pokusu o uložení parametrů instalace stanice klientů pro novou verzi!");
                sb.AppendLine("\tMetoda: \"" + MethodBase.GetCurrentMethod().DeclaringType.Name + "." + MethodBase.GetCurrentMethod().Name + "\"");
                sb.AppendLine("\tText chyby:\r\n" + E.Message);
                LoggingSupport.WriteLog(sb.ToString(), LoggingSupport.LogMessageLevel.Error);
            }
        }

        /// <summary>
        /// Fills in only the PackageBIN and NewVersion parts; LicenceIDs and DBConnects may stay
        /// null.
        /// </summary>
        private static void SetDefaultClientInstallConfiguration()
        {
            if (ClientInstallConfiguration == null)
                ClientInstallConfiguration = new ClientInstallConfig();
            if (ClientInstallConfiguration.PackageBIN == null)
                ClientInstallConfiguration.PackageBIN = new PackageBIN() { link = "", ProductVersion = "", PatchNumber = "" };
            if (ClientInstallConfiguration.PackageBIN.link == null)
                ClientInstallConfiguration.PackageBIN.link = string.Empty;
            if (ClientInstallConfiguration.PackageBIN.ProductVersion == null)
                ClientInstallConfiguration.PackageBIN.ProductVersion = string.Empty;
            if (ClientInstallConfiguration.PackageBIN.PatchNumber == null)
                ClientInstallConfiguration.PackageBIN.PatchNumber = string.Empty;
            if (ClientInstallConfiguration.NewVersion == null)
                ClientInstallConfiguration.NewVersion = new NewVersion() { path = "", ProductVersion = "", PatchNumber = "" };
            if (ClientInstallConfiguration.NewVersion.path == null)
                ClientInstallConfiguration.NewVersion.path = string.Empty;
            if (ClientInstallConfiguration.NewVersion.ProductVersion == null)
                ClientInstallConfiguration.NewVersion.ProductVersion = string.Empty;
            if (ClientInstallConfiguration.NewVersion.PatchNumber == null)
                ClientInstallConfiguration.NewVersion.PatchNumber = string.Empty;
        }

        /// <summary>
        /// After this, the next WriteClientInstallParam reloads the file and starts new licence and
        /// connection lists.
        /// </summary>
        public static void ResetClientInstallConfiguration()
        {
            ClientInstallConfiguration = null;
        }
    }
}
