/*
 * Collects descriptive facts about a SQL Server instance over OLE DB into a SqlServerInfo object.
 * Load runs each property query on its own short-lived connection, so one failing query leaves
 * only that field null instead of stopping the rest. Host operating system details come from one
 * row of sys.dm_os_host_info. That row is turned into a case-insensitive dictionary, read key by
 * key and combined into a display version string. GetSqlServerInfoData separately keeps one
 * process-wide SqlServerInfo obtained through Repository.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;

namespace Syvafen.Fenix.UpdateService
{
    public class SqlServerInfoReader
    {
        /// <summary>
        /// Shared by every instance and caller; filled on the first GetSqlServerInfoData call and
        /// never reset.
        /// </summary>
        private static SqlServerInfo? _sqlServerInfoData;
        private readonly string _connectionString;

        internal static SqlServerInfo GetSqlServerInfoData()
        {
            // Once set, the cached object is returned as is, so later calls see no server changes.
            if (_sqlServerInfoData != null)
            {
                return _sqlServerInfoData;
            }
            var repository = new Repository();
            _sqlServerInfoData = repository.GetSqlServerInfo();
            return _sqlServerInfoData;
        }
        // Konstruktor – dostane connection string
        public SqlServerInfoReader(string connectionString)
        {
            _connectionString = connectionString;
        }

        // Load – naplní objekt SqlServerInfo
        public SqlServerInfo Load()
        {
            var info = new SqlServerInfo();

            // Every GetScalarString call opens and closes its own connection, and any error
            // becomes null for that field only.
            info.Edition = GetScalarString("SELECT SERVERPROPERTY('Edition')");
            info.ProductVersion = GetScalarString("SELECT SERVERPROPERTY('ProductVersion')");
            info.MachineName = GetScalarString("SELECT SERVERPROPERTY('MachineName')");
            info.InstanceName = GetScalarString("SELECT SERVERPROPERTY('InstanceName')");
            info.ServerName = GetScalarString("SELECT @@SERVERNAME");
            // size counts 8 KB pages, so 1280 pages give 1280 * 8 / 1024 = 10 MB. Integer division
            // drops the remainder, and the sum covers only the files of the connection's current
            // database.
            info.DatabaseSizeMB = GetScalarInt("SELECT SUM(size) * 8 / 1024 FROM sys.database_files");
            info.FileVersion = GetScalarString("SELECT SERVERPROPERTY('FileVersion')");
            info.Platform = GetScalarString("SELECT SERVERPROPERTY('Platform')");

            // Údaje o hostitelském OS (dostupné na SQL Server 2017+)
            var hostInfo = LoadHostInfo();
            // Null when the view is missing, returns no row or the query fails; then every Host
            // field and SqlWindowsVersion stay null.
            if (hostInfo != null)
            {
                info.HostPlatform = TryGet(hostInfo, "host_platform");
                info.HostDistribution = TryGet(hostInfo, "host_distribution");
                info.HostRelease = TryGet(hostInfo, "host_release");
                info.HostServicePackLevel = TryGet(hostInfo, "host_service_pack_level");
                info.HostSku = TryGet(hostInfo, "host_sku");
                info.HostOsLanguage = TryGet(hostInfo, "os_language_version");
                info.HostArchitecture = TryGet(hostInfo, "host_architecture");

                // For example, release "6.3" with level "SP1" gives "6.3 (SP1)", and with no level
                // just "6.3".
                if (!string.IsNullOrEmpty(info.HostRelease))
                {
                    if (!string.IsNullOrEmpty(info.HostServicePackLevel))
                    {
                        info.SqlWindowsVersion = $"{info.HostRelease} ({info.HostServicePackLevel})";
                    }
                    else
                    {
                        info.SqlWindowsVersion = info.HostRelease;
                    }
                }
                else
                {
                    info.SqlWindowsVersion = null;
                }
            }

            return info;
        }

        // Helper: execute scalar string query
        private string? GetScalarString(string sql)
        {
            try
            {
                using (var conn = new OleDbConnection(_connectionString))
                using (var cmd = new OleDbCommand(sql, conn))
                {
                    conn.Open();
                    var result = cmd.ExecuteScalar();
                    // DBNull means SQL NULL and is mapped to null like a failed query, so callers
                    // cannot tell the two apart.
                    return result == DBNull.Value ? null : result?.ToString();
                }
            }
            catch
            {
                return null;
            }
        }

        // Helper: execute scalar integer query
        private int? GetScalarInt(string sql)
        {
            try
            {
                using (var conn = new OleDbConnection(_connectionString))
                using (var cmd = new OleDbCommand(sql, conn))
                {
                    conn.Open();
                    var result = cmd.ExecuteScalar();
                    if (result == null || result == DBNull.Value)
                        return null;
                    // Parsing the text form accepts any numeric type the server returns; a value
                    // outside the int range fails to parse and yields null.
                    if (int.TryParse(result.ToString(), out int val))
                        return val;
                    return null;
                }
            }
            catch
            {
                return null;
            }
        }

        // Načte * z sys.dm_os_host_info do dictionary
        private Dictionary<string, string?>? LoadHostInfo()
        {
            try
            {
                using (var conn = new OleDbConnection(_connectionString))
                using (var cmd = new OleDbCommand("SELECT * FROM sys.dm_os_host_info", conn))
                {
                    conn.Open();
                    using (var reader = cmd.ExecuteReader())
                    {
                        // Only the first row is read.
                        if (!reader.Read())
                            return null;

                        // Case-insensitive keys let TryGet find columns whatever casing the server
                        // reports.
                        var dict = new Dictionary<string, string?>(StringComparer.OrdinalIgnoreCase);
                        for (int i = 0; i < reader.FieldCount; i++)
                        {
                            string name = reader.GetName(i);
                            string? value = reader.IsDBNull(i) ? null : reader.GetValue(i)?.ToString();
                            dict[name] = value;
                        }
                        return dict;
                    }
                }
            }
            catch
            {
                return null;
            }
        }

        // Pomocná metoda – bezpečné získání hodnoty bez KeyNotFoundException
        private string? TryGet(Dictionary<string, string?>? dict, string key)
        {
            // A missing key and a null dictionary both give null, the same as a column holding
            // NULL.
            if (dict != null && dict.TryGetValue(key, out var val))
                return val;
            return null;
        }
    }
    public class SqlServerInfo
    {
        public string? Edition { get; set; }
        public string? ProductVersion { get; set; }
        public string? MachineName { get; set; }
        public string? InstanceName { get; set; }
        public string? ServerName { get; set; }
        public int? DatabaseSizeMB { get; set; }

        public string? FileVersion { get; set; }
        public string? Platform { get; set; }

        // OS info (pro SQL Server 2017+ pokud dostupné)
        public string? SqlWindowsVersion { get; set; }
        public string? HostPlatform { get; set; }
        public string? HostDistribution { get; set; }
        public string? HostRelease { get; set; }
        public string? HostServicePackLevel { get; set; }
        public string? HostSku { get; set; }
        public string? HostOsLanguage { get; set; }
        public string? HostArchitecture { get; set; }
    }
}
