/*
 * Drops an Oracle temporary table through ODBC, but only after USER_TABLES shows that it exists
 * and its name starts with "TEMP_". The three OraDropTbl overloads differ only in where the
 * command comes from and where the report goes: one opens its own connection from a connection
 * string, the other two reuse a caller's command. All three append the collected report to
 * succesLog, and two of them also write it to a StreamWriter. DropTable runs a parametrized
 * existence query, then TRUNCATE, then DROP ... PURGE. It catches failures, turns them into report
 * text and a false result, and does not throw them.
 */
namespace SqlOracleTool {
    using System;
    using System.Data.Odbc;
    using System.IO;

    public class SqlOraFunc {
        #region Definice proměnných a konstant
        /// <summary>
        /// Width that report lines are padded to with dashes; longer text is left as is, e.g. the
        /// 28-character "--- Našel TMP před DROP --- " gets 50 dashes.
        /// </summary>
        private const short LL = 78;             // délka výpisu uvozovek
        private const string ES = "";
        private const string NR = "\r\n";
        #endregion "Definice proměnných a konstant"

        /// <summary>
        /// DROP TABLE
        /// </summary>
        /// <param name="tableName">jméno tabulky</param>
        /// <param name="connectString">connectString</param>
        /// <param name="testMode">odlaďovací mód</param>
        /// <param name="succesLog">DROP výsledek</param>
        /// <param name="wriLog">zappisník</param>
        public Boolean OraDropTbl(string tableName, string connectString, bool testMode, ref string succesLog, StreamWriter wriLog) {
            bool result = false;
            string resDrop = "";
            // The connection exists only for this one call and is closed when the using block
            // ends.
            using (OdbcConnection connectionODBC = new OdbcConnection(connectString)) {
                // An exception while opening the connection is caught here, so result stays false
                // and resDrop stays empty; only a blank line then reaches succesLog and wriLog.
                try {
                    connectionODBC.Open();
                    using (OdbcCommand command = new OdbcCommand()) {
                        command.Connection = connectionODBC;
                        result = DropTable(tableName, command, ref resDrop, testMode);
                    }
                } catch (Exception) {
                }
            }
            // The leading "\r\n" separates this report from earlier succesLog content, even when
            // resDrop is empty.
            succesLog = succesLog + "\r\n" + resDrop;
            wriLog.WriteLine(resDrop);
            return result;
        }
        /// <summary>
        /// The caller's command must already be on an open connection; DropTable overwrites its
        /// CommandText and clears its Parameters, so the caller must set both again afterwards.
        /// </summary>
        public Boolean OraDropTbl(string tableName, OdbcCommand commandODBC, bool testMode, ref string succesLog, StreamWriter wriLog) {
            string resDrop = "";
            bool result = DropTable(tableName, commandODBC, ref resDrop, testMode);
            succesLog = succesLog + "\r\n" + resDrop;
            wriLog.WriteLine(resDrop);
            return result;
        }
        /// <summary>
        /// Same as the overload above, but the report goes only into succesLog and nothing is
        /// written to a file.
        /// </summary>
        public Boolean OraDropTbl(string tableName, OdbcCommand commandODBC, bool testMode, ref string succesLog) {
            string resDrop = "";
            bool result = DropTable(tableName, commandODBC, ref resDrop, testMode);
            succesLog = succesLog + "\r\n" + resDrop;
            return result;
        }

        /// <summary>
        /// Returns true when the table does not exist, because there is nothing to drop. It returns
        /// false if the lookup fails, the name lacks the prefix, or TRUNCATE/DROP throws.
        /// </summary>
        private bool DropTable(string tableName, OdbcCommand commandODBC, ref string resultDrop, bool testMode) {
            bool result = true;
            bool exist = false;                         // správně: "DROP TABLE tablename CASCADE CONSTRAINTS;" či PURGE

            // ODBC binds "?" by position, not by the "@tableName" name. USER_TABLES lists only the
            // connected schema's tables, and the match is exact, so callers pass upper-case names.
            commandODBC.CommandText = "SELECT table_name FROM USER_TABLES where table_name=? ";
            // Clears parameters left over from earlier use of a shared command.
            commandODBC.Parameters.Clear();
            commandODBC.Parameters.AddWithValue("@tableName", tableName);
            try {
                using (OdbcDataReader readerODBC = commandODBC.ExecuteReader()) {
                    // Only HasRows is checked; no row is read.
                    if (readerODBC.HasRows) {
                        exist = true;
                        if (testMode) {
                            resultDrop = resultDrop + "\r\n" + "--- Našel TMP před DROP --- ".PadRight(LL, '-');
                        }
                    } else {
                        if (testMode) {
                            resultDrop = resultDrop + "\r\n" + ("--- NEnašel před DROP: " + "\r\n" + commandODBC.CommandText).PadRight(LL, '-');
                        }
                    }
                }
            } catch (Exception ee) {
                // If the lookup fails, exist stays false, so no drop is attempted.
                resultDrop = resultDrop + "\r\n" + "! - chyba v: Hledej tabulku k DROPu ".PadRight(LL, '-') + "\r\n" + ee;
                result = false;
            }
            // TRUNCATE and DROP take no parameters, so the lookup's parameter must not stay
            // attached.
            commandODBC.Parameters.Clear();
            if (exist) {
                // Ordinal, case-sensitive check: "TEMP_X" passes, while "temp_x" is refused and
                // reported.
                if (!tableName.StartsWith("TEMP_", StringComparison.Ordinal)) {
                    resultDrop = resultDrop + "\r\n" + ("! - Nekorektní jméno dočasné tabulky k DROPu: " + tableName).PadRight(LL, '-');
                    result = false;
                } else {
                    try {
                        // TRUNCATE and DROP share one try, so if TRUNCATE throws, DROP is skipped.
                        commandODBC.CommandText = "TRUNCATE TABLE " + tableName;
                        int resEns = commandODBC.ExecuteNonQuery();
                        if (testMode) { resultDrop = resultDrop + "\r\n" + ("! - TRUNCATE výsledek: " + resEns.ToString()).PadRight(LL, '-'); }
                        // PURGE removes the table without keeping it in Oracle's recycle bin.
                        commandODBC.CommandText = "DROP TABLE " + tableName + " PURGE";
                        resEns = commandODBC.ExecuteNonQuery();
                        if (testMode) { resultDrop = resultDrop + "\r\n" + ("! - DROP výsledek: " + resEns.ToString()).PadRight(LL, '-'); }
                    } catch (Exception ee) {
                        resultDrop = resultDrop + "\r\n" + "! - chyba v: DROP table ".PadRight(LL, '-') + "\r\n" + ee;
                        result = false;
                    }
                }
            }
            return result;
        }
    }
}
