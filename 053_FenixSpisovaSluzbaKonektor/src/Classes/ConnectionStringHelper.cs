namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using Microsoft.Win32;
    using System;

    public static class ConnectionStringHelper {
        /// <summary>
        /// Builds connection parts from an ODBC-style string such as
        /// "DSN=x;DATABASE=y;UID=u;PWD=p", taking the server from the named data source's registry
        /// settings.
        /// </summary>
        public static ConnectionInfo GetNetConstrFromDsnConnect(string fxConnect) {
            string sourceName = ConnectionStringHelper.GetParsedValue(fxConnect, "DSN");

            Classes.ConnectionStringHelper.OdbcSettingsReader odbcReader = new Classes.ConnectionStringHelper.OdbcSettingsReader();
            // Throws ArgumentNullException when the string has no DSN entry, because
            // GetParsedValue then returns empty.
            odbcReader.ReadSettings(sourceName);

            ConnectionInfo info;
            
            info = new ConnectionInfo();
            info.InitialCatalog = ConnectionStringHelper.GetParsedValue(fxConnect, "DATABASE");
            info.Password = ConnectionStringHelper.GetParsedValue(fxConnect, "PWD");
            info.UserId = ConnectionStringHelper.GetParsedValue(fxConnect, "UID");

            // přidáno kvůli možným problémům v registrech
            if (odbcReader.Server.Length == 0) {
                // Falls back to reading the system DSN key directly when the chosen hive gave no
                // server value. The raw system Server value may be null if the key is absent.
                info.DataSource = Registr.CtiObecnyReg(@"HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBC.INI\" + sourceName, "Server");
            } else {
                info.DataSource = odbcReader.Server;
            }
            return info;
        }

        /// <summary>
        /// Returns the text after the first "=" following the first case-insensitive match of key,
        /// up to the next ";". For "DSN=a;DATABASE=b" with key "DATABASE" the result is "b". The
        /// match is a plain substring search, so a key inside another name or value matches too,
        /// and a missing key gives "".
        /// </summary>
        public static string GetParsedValue(string parsedString, string key) {
            string result = "";
            int startIndex = parsedString.IndexOf(key, StringComparison.OrdinalIgnoreCase);
            if (startIndex > -1) {
                parsedString = parsedString.Substring(startIndex);
                // If no "=" follows, IndexOf returns -1 and startIndex becomes 0, so the whole
                // remaining text is taken from the key onward.
                startIndex = parsedString.IndexOf('=') + 1;
                if (parsedString.Length > startIndex) {
                    parsedString = parsedString.Substring(startIndex);
                    if (parsedString.Length > 0) {
                        if (parsedString.Contains(";")) {
                            result = parsedString.Substring(0, parsedString.IndexOf(';'));
                        } else {
                            result = parsedString;
                        }
                    }
                }
            }
            return result;
        }
             
        public struct ConnectionInfo {
            public string DataSource;
            public string InitialCatalog;
            public string Password;
            public string UserId;
        }

        /// <summary>
        /// Simple helper wrapper around the Windows registry (Microsoft.Win32.Registry).
        /// Used by <see cref="OdbcSettingsReader"/>.
        /// </summary>
        public static class Registr {
            /// <summary>
            /// Reads a string value from the registry.
            /// </summary>
            /// <param name="cesta">
            /// Full registry path, e.g. <c>HKEY_LOCAL_MACHINE\SOFTWARE\...</c>.
            /// </param>
            /// <param name="nazev">
            /// Value name to read.
            /// </param>
            /// <returns>
            /// The string value, an empty string if the value is missing, or <c>null</c> if the key is missing.
            /// </returns>
            public static string CtiObecnyReg(string cesta, string nazev) {
                try {
                    // Registry.GetValue returns the default empty string when the value is missing
                    // but null when the key does not exist; a non-string value makes the cast
                    // throw.
                    return (string)Microsoft.Win32.Registry.GetValue(cesta, nazev, string.Empty);
                } catch (Exception ex) {
                    // Rethrows with path and name in the message; the original exception is not
                    // kept as inner exception.
                    throw new Exception($"Error reading registry value '{nazev}' from path '{cesta}': {ex.Message}");
                }
            }

            /// <summary>
            /// Combines multiple registry path segments into a single path string using backslash ('\').
            /// </summary>
            /// <param name="paths">Path segments.</param>
            /// <returns>Combined registry path.</returns>
            public static string Combine(params string[] paths) {
                // The first segment is kept as given even if empty; later empty or null segments
                // are skipped.
                if (paths == null || paths.Length == 0) {
                    throw new ArgumentException("No paths provided to combine.");
                }

                string result = paths[0];
                for (int i = 1; i < paths.Length; i++) {
                    if (!string.IsNullOrEmpty(paths[i])) {
                        // Trailing backslashes are trimmed after each join, so "A" + "B\" yields
                        // "A\B".
                        result = (result + @"\" + paths[i]).TrimEnd('\\');
                    }
                }
                return result;
            }

            /// <summary>
            /// Checks whether a registry subkey exists under the specified hive.
            /// </summary>
            /// <param name="root">Hive root e.g. Registry.LocalMachine.</param>
            /// <param name="subKey">Subkey to check.</param>
            /// <returns>True if subkey exists.</returns>
            public static bool Exists(RegistryKey root, string subKey) {
                // A null subKey or an access-denied key makes OpenSubKey throw rather than return
                // false.
                using (var key = root.OpenSubKey(subKey)) {
                    return key != null;
                }
            }
        }

        /// <summary>
        /// Reads ODBC data source settings from the Windows Registry
        /// for a specified data source name (DSN) defined in the ODBC configuration.
        /// </summary>
        /// <remarks>
        /// The class reads values such as Server, Database and Driver from:
        /// 1) System ODBC DSNs (HKLM):
        ///    <c>SOFTWARE\ODBC\ODBC.INI\{DataSourceName}</c>
        /// 2) User ODBC DSNs (HKCU):
        ///    <c>Software\ODBC\ODBC.INI\{DataSourceName}</c>
        ///
        /// It is primarily used to construct ADO.NET / OLE DB connection strings
        /// based on existing ODBC configurations.
        /// </remarks>
        public class OdbcSettingsReader {
            /// <summary>
            /// Relative registry path for ODBC configuration (without HKLM/HKCU prefix).
            /// </summary>
            public const string OdbcSubKey = @"SOFTWARE\ODBC\ODBC.INI";

            public string Server {
                get { return _server; }
            }

            public string DatabaseName {
                get { return _databaseName; }
            }

            public string Driver {
                get { return _driver; }
            }

            /// <summary>
            /// Full registry key path for system DSNs (HKLM).
            /// Example: <c>HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBC.INI</c>
            /// </summary>
            public static string SystemOdbcRootKey {
                get {
                    return composeKeyPath(Microsoft.Win32.Registry.LocalMachine, OdbcSubKey);
                }
            }

            /// <summary>
            /// Full registry key path for user DSNs (HKCU).
            /// Example: <c>HKEY_CURRENT_USER\Software\ODBC\ODBC.INI</c>
            /// </summary>
            public static string UserOdbcRootKey {
                get {
                    return composeKeyPath(Microsoft.Win32.Registry.CurrentUser, OdbcSubKey);
                }
            }

            /// <summary>
            /// Indicates whether no connection settings were loaded.
            /// </summary>
            public bool IsEmpty {
                get {
                    return string.IsNullOrWhiteSpace(_server)
                        && string.IsNullOrWhiteSpace(_databaseName)
                        && string.IsNullOrWhiteSpace(_driver);
                }
            }

            public ESupportedProviders Provider {
                // Throws when called before ReadSettings only if _driver were null; it starts
                // empty, which maps to the Oracle provider.
                get { return convertOdbcDriverToOleDbProvider(_driver); }
            }

            /// <summary>
            /// Attempts to infer an OLE DB provider based on the ODBC driver name.
            /// </summary>
            private static ESupportedProviders convertOdbcDriverToOleDbProvider(string odbcDriverFileName) {
                string fname = odbcDriverFileName.ToLower();

                // Any driver not containing these SQL Server names, including an empty one, is
                // treated as Oracle.
                if (fname.Contains("sqlsrv32") || fname.Contains("sqlncli")) {
                    return ESupportedProviders.MSSQL_OLEDB;
                } else {
                    return ESupportedProviders.Oracle_Ora_OLEDB;
                }
            }

            /// <summary>
            /// Reads ODBC DSN settings from the registry.
            /// </summary>
            public void ReadSettings(string sourceName) {
                // An empty or whitespace name is rejected with ArgumentNullException, not
                // ArgumentException.
                if (string.IsNullOrWhiteSpace(sourceName)) {
                    throw new ArgumentNullException("sourceName");
                }

                _sourceName = sourceName;
                string keyHive = chooseHiveKey(sourceName);

                readSettingsFrom(keyHive);
            }

            /// <summary>
            /// Selects whether to read the DSN definition from user or system registry.
            /// </summary>
            private string chooseHiveKey(string sourceName) {
                string sourceSubKey = composeDataSourceSubKey(sourceName);

                // A user DSN wins over a system DSN of the same name only when its key also has a
                // Driver value.
                if (canPreferUserSource(sourceSubKey)) {
                    return ComposeUserSourceKey(sourceName);
                } else {
                    return ComposeSystemSourceKey(sourceName);
                }
            }

            /// <summary>
            /// Composes the relative DSN registry path.
            /// </summary>
            private static string composeDataSourceSubKey(string sourceName) {
                return Registr.Combine(OdbcSubKey, sourceName);
            }

            /// <summary>
            /// Determines whether the user-level DSN definition should be used.
            /// </summary>
            private static bool canPreferUserSource(string subKey) {
                if (Registr.Exists(Microsoft.Win32.Registry.CurrentUser, subKey)) {
                    RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(subKey);
                    // The opened key is not disposed here.
                    return key.GetValue("Driver") != null;
                }
                return false;
            }

            /// <summary>
            /// Reads configuration values from a specific registry path.
            /// </summary>
            private void readSettingsFrom(string fullSourceKey) {
                // Values come from one hive only; missing values become empty strings, never null.
                _server = readRegistryValue(fullSourceKey, "Server");

                if (string.IsNullOrEmpty(_server)) {
                    // Oracle drivers store the server under ServerName, so it is tried when Server
                    // is empty.
                    _server = readOracleVariant(fullSourceKey);
                }

                _databaseName = readRegistryValue(fullSourceKey, "Database");
                _driver = readRegistryValue(fullSourceKey, "Driver");
            }

            /// <summary>
            /// Reads the Oracle-specific server value.
            /// </summary>
            private static string readOracleVariant(string fullSourceKey) {
                return readRegistryValue(fullSourceKey, "ServerName");
            }

            /// <summary>
            /// Creates full registry path for system DSN definitions.
            /// </summary>
            public static string ComposeSystemSourceKey(string sourceName) {
                return Registr.Combine(SystemOdbcRootKey, sourceName);
            }

            /// <summary>
            /// Creates full registry path for user DSN definitions.
            /// </summary>
            public static string ComposeUserSourceKey(string sourceName) {
                return Registr.Combine(UserOdbcRootKey, sourceName);
            }

            /// <summary>
            /// Combines registry hive root with relative key.
            /// </summary>
            private static string composeKeyPath(RegistryKey root, string subKey) {
                return Registr.Combine(root.Name, subKey);
            }

            /// <summary>
            /// Reads a registry value or returns empty string if not found.
            /// </summary>
            private static string readRegistryValue(string sourceKey, string itemName) {
                string value = (string)Microsoft.Win32.Registry.GetValue(sourceKey, itemName, null);
                return value ?? string.Empty;
            }

            /// <summary>
            /// Validates that DSN settings were successfully loaded.
            /// </summary>
            public void Validate() {
                // Fails only when server, database and driver are all blank; one non-blank value
                // passes.
                if (IsEmpty) {
                    string template = "OdbcSettingsReader validation failed for source: {0}";
                    string text = string.Format(template, _sourceName);
                    throw new InvalidOperationException(text);
                }
            }

            private string _sourceName = string.Empty;
            private string _server = string.Empty;
            private string _databaseName = string.Empty;
            private string _driver = string.Empty;
        }

    }
}
