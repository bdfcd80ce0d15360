using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Linq;
using Microsoft.Win32;

namespace Syvafen.Fenix.UpdateService
{
    /// <summary>
    /// The Fenix databases of the installation: the one handed on the command line (-c:) and those of
    /// Syvafen.Fenix.UpdateService.config. Reads their licence IDs and server data and stores the
    /// result of an installation in their event log.
    /// </summary>
    class Repository
    {
        /// <summary>
        /// The database handed with -c: (null when none was).
        /// </summary>
        public static database ActConnDB { get; private set; }

        /// <summary>
        /// -c: value: the launcher's session "DSN;DbLogin;DbPwd;ULogin;UPwd", or "¤|session|nonce" of a
        /// session vault entry holding that text hex-encoded. Server and database come from the DSN's ODBC entry.
        /// </summary>
        public static void ReadConnectionInfo(string ConnectionInfo)
        {
            if (ConnectionInfo.StartsWith("¤|"))
            {
                string[] session = ConnectionInfo.Split('|');
                SessionVaultClientProperties vault = new SessionVaultClientProperties();
                ConnectionInfo = StringToHexaConvertor.HexaToText(vault.ReadSession(session[1], session[2]));
                vault.CloseSession();
            }

            string[] values = ConnectionInfo.Split(';');
            string Value(int index) => index < values.Length ? values[index].Trim() : string.Empty;
            string Dsn(string name) => Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBC.INI\" + Value(0), name, null) as string;
            ActConnDB = new database
            {
                Server = Dsn("Server"),
                Name = Dsn("Database"),
                ODBC = Value(0),
                DbLogin = Value(1),
                DbPwd = Value(2),
                ULogin = Value(3),
                UPwd = Value(4),
                MakeBackup = databaseMakeBackup.no,
                BackupFolder = string.Empty,
                TempFolder = string.Empty,
            };
        }

        private static IEnumerable<database> Databases()
        {
            IEnumerable<database> configured = ConfigurationManager.Configuration?.databases ?? new database[0];
            return ActConnDB != null && !configured.Contains(ActConnDB) ? configured.Prepend(ActConnDB) : configured;
        }

        private static string GetConnectionString(database Db)
        {
            // the session's database by its ODBC data source, with the password as typed
            if (Db == ActConnDB)
                return "Provider=MSDASQL;DSN=" + Db.ODBC + ";UID=" + Db.DbLogin + ";PWD=" + Db.DbPwd + ";";
            return "Provider=SQLOLEDB;Data Source=" + Db.Server + ";Initial Catalog=" + Db.Name +
                   ";User ID=" + Db.DbLogin + ";Password=" + ConfigurationManager.SimpleXorCrypt(ConfigurationManager.ConvertFromHexPwd(Db.DbPwd)) + ";";
        }

        /// <summary>
        /// The licence IDs recorded in all the databases, each once.
        /// </summary>
        public string[] GetAllLicenceIDs()
        {
            List<string> licenceIDs = new List<string>();
            foreach (database db in Databases())
            {
                try
                {
                    using (OleDbConnection con = new OleDbConnection(GetConnectionString(db)))
                    using (OleDbCommand cmd = new OleDbCommand("SELECT license_record_name FROM sau_license_record ORDER BY license_record_id", con))
                    {
                        con.Open();
                        using (OleDbDataReader reader = cmd.ExecuteReader())
                            while (reader.Read())
                                licenceIDs.Add(reader[0].ToString().Trim());
                    }
                }
                catch (Exception ex)
                {
                    LoggingSupport.WriteLog("Licenční identifikátory databáze " + db.Server + "/" + db.Name + " nelze načíst:\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Warning);
                }
            }
            return licenceIDs.Distinct().ToArray();
        }

        public SqlServerInfo GetSqlServerInfo()
        {
            database db = Databases().FirstOrDefault();
            return db == null ? new SqlServerInfo() : new SqlServerInfoReader(GetConnectionString(db)).Load();
        }

        /// <summary>
        /// Records the result of the installation in the event log of every database of the server.
        /// </summary>
        public void TrySaveLogs(UpdateService.InstallBatchType BatchType)
        {
            foreach (database db in Databases())
                TrySaveLog(GetConnectionString(db), BatchType);
        }

        /// <summary>
        /// Records the result of the installation in the databases the client connects to.
        /// </summary>
        public void TrySaveLogsOnClient(UpdateService.InstallBatchType BatchType)
        {
            ConfigurationManager.ReadClientInstallConfiguration();
            foreach (DBConnect dbConnect in ConfigurationManager.ClientInstallConfiguration?.DBConnects ?? new DBConnect[0])
                TrySaveLog(ConfigurationManager.ConnectStringWithPassword(dbConnect), BatchType);
        }

        private static void TrySaveLog(string ConnectionString, UpdateService.InstallBatchType BatchType)
        {
            string logText = string.Empty;
            LoggingSupport.LogMessageLevel level = LoggingSupport.GetCurrentLogMessageLevel(ref logText);
            string description = "Aktualizační služba (" + BatchType + ", " + LoggingSupport.LogID + "): " + level + " " + logText;
            try
            {
                using (OleDbConnection con = new OleDbConnection(ConnectionString))
                {
                    con.Open();
                    using (OleDbTransaction trans = con.BeginTransaction())
                    using (OleDbCommand cmd = new OleDbCommand("INSERT INTO sau_logfenix (klic, popis, uloha, login_uziv, info, datum, cas) " +
                                                               "SELECT ISNULL(MAX(klic), 0) + 1, ?, ?, ?, ?, ?, ? FROM sau_logfenix", con, trans))
                    {
                        cmd.Parameters.Add(new OleDbParameter("@popis", OleDbType.VarChar, 250)).Value = description.Length > 250 ? description.Substring(0, 250) : description;
                        cmd.Parameters.Add(new OleDbParameter("@uloha", OleDbType.Char, 8)).Value = "UPDSERV";
                        cmd.Parameters.Add(new OleDbParameter("@login_uziv", OleDbType.VarChar, 20)).Value = Environment.UserName.Length > 20 ? Environment.UserName.Substring(0, 20) : Environment.UserName;
                        cmd.Parameters.Add(new OleDbParameter("@info", OleDbType.Char, 1)).Value = level == LoggingSupport.LogMessageLevel.Error ? "E" : "I";
                        cmd.Parameters.Add(new OleDbParameter("@datum", OleDbType.Date)).Value = DateTime.Now;
                        cmd.Parameters.Add(new OleDbParameter("@cas", OleDbType.Char)).Value = DateTime.Now.ToString("HH:mm:ss");
                        cmd.ExecuteNonQuery();
                        trans.Commit();
                    }
                }
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("Výsledek instalace nelze uložit do databáze:\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Warning);
            }
        }
    }
}
