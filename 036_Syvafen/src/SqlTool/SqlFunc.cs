/*
 * Provides database-dependent helpers, where TypDb "M" selects SQL Server syntax and "O" selects
 * Oracle. An instance is built either around an existing ODBC command or around a connection
 * string, and one of those two fields stays null. rTmpTableName normalizes a temporary-table name;
 * for Oracle it first drops any table already using that name, through whichever of the two is
 * set. columnSize reads only connectString and opens its own connection with the timeouts from
 * AppConstants. It reports failures as negative codes and never throws them.
 */
namespace SqlTool {
    using System;
    using System.Data.Odbc;
    using System.IO;
    using SqlOracleTool;
    using UniConstProp;

    public class SqlFunc {
        #region Definice proměnných a konstant
        /// <summary>
        /// Same prefix that SqlOraFunc.DropTable insists on, so names built here pass its check.
        /// </summary>
        private const string PTMP = "TEMP_";
        private string TypDb;
        private bool testMode;
        private OdbcCommand commandODBC;
        private string connectString;
        #endregion "Definice proměnných a konstant"

        public SqlFunc(string pTypDb, OdbcCommand pCommandODBC, bool pTestMode) {
            TypDb = pTypDb;
            testMode = pTestMode;
            commandODBC = pCommandODBC;
        }
        public SqlFunc(string pTypDb, string pConnectString, bool pTestMode) {
            TypDb = pTypDb;
            testMode = pTestMode;
            connectString = pConnectString;
        }

        /// <summary>
        /// vrací jméno dočasné tabulky podle definice typu databáze
        /// </summary>
        /// <param name="tableNameDefa">definovaný label tmp tabulky</param>
        /// <param name="succesLog">šířený log</param>
        /// <param name="wriLog">zápisník</param>
        /// <returns>definovaný label dočasné tabulky</returns>
        public string rTmpTableName(String tableNameDefa, ref String succesLog, StreamWriter wriLog) {
            // The prefix is added once: "abc" becomes "TEMP_abc", and "TEMP_abc" is left
            // unchanged.
            string tableName = tableNameDefa.Trim();
            if (!tableName.StartsWith(PTMP, StringComparison.Ordinal)) { tableName = PTMP + tableName; }
            switch (TypDb) {
                case "M":
                    // "#" makes it a SQL Server local temporary table, e.g. "#TEMP_abc".
                    tableName = "#" + tableName;
                    break;
                case "O":
                    SqlOraFunc sqOr = new SqlOraFunc();
                    if (commandODBC != null) {
                        // The drop receives the upper-case form, matching how Oracle stores
                        // unquoted names, while the name returned keeps the caller's case. The
                        // boolean result is not used; the outcome appears only in succesLog and
                        // wriLog.
                        sqOr.OraDropTbl(tableName.ToUpper(), commandODBC, testMode, ref succesLog, wriLog);
                    } else {
                        sqOr.OraDropTbl(tableName.ToUpper(), connectString, testMode, ref succesLog, wriLog);
                    }
                    break;
                default:
                    break;
            }

            return tableName;
        }

        /// <summary>
        /// Vrátí velikost sloupce v tabulce. Při jakékoliv chybě vrátí -1.
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="columnName"></param>
        /// <returns></returns>
        public Int16 columnSize(string tableName, string columnName) {
            // Codes returned: -2 unknown TypDb, -3 connection failure, -4 no matching column row,
            // -5 query or conversion failure.
            Int16 size = -1;
            string queryString;
            switch (TypDb) {
                case "M":
                    // sys.columns max_length counts bytes, e.g. nvarchar(50) gives 100.
                    queryString = "SELECT  max_length " +
                            " FROM sys.columns WHERE object_id = OBJECT_ID(?)" +
                            " AND name = ?";
                    break;
                case "O":
                    // ALL_TAB_COLUMNS covers every accessible schema, so ExecuteScalar takes the
                    // first row if several schemas hold the same table.
                    queryString = "SELECT  DATA_LENGTH " +
                            " FROM ALL_TAB_COLUMNS WHERE TABLE_NAME = ?" +
                            " AND COLUMN_NAME = ?";
                    break;
                default:
                    return -2;
            }
            // Upper-cased to match Oracle's dictionary entries for unquoted names.
            string tableParam = tableName.ToUpper();
            string columnParam = columnName.ToUpper();
            try {
                using (OdbcConnection connectionODBC = new OdbcConnection(connectString)) {
                    connectionODBC.ConnectionTimeout = AppConstants.timeODBCconn;
                    connectionODBC.Open();
                    try {
                        using (OdbcCommand command = new OdbcCommand(queryString, connectionODBC)) {
                            command.CommandTimeout = AppConstants.timeODBCcom;
                            command.Parameters.AddWithValue("@tableName", tableParam);
                            command.Parameters.AddWithValue("@columnName", columnParam);
                            Object dataObject = command.ExecuteScalar();
                            // Convert.ToInt16 throws for values outside Int16, e.g. 40000, and the
                            // inner catch then returns -5.
                            size = dataObject == null ? Convert.ToInt16(-4) : Convert.ToInt16(dataObject);
                        }
                    } catch {
                        return -5;
                    }
                }
            } catch {
                return -3;
            }
            return size;
        }

    }
}
