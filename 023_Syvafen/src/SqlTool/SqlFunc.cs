using System;
using System.Data.Odbc;
using System.IO;
using SqlOracleTool;

namespace SqlTool
{
    /// <summary>
    /// TypDb "M" means MSSQL and "O" Oracle; other values fall through or give error codes. Each
    /// constructor fills only one of commandODBC or connectString, so the methods below depend on
    /// which constructor was used.
    /// </summary>
    public class SqlFunc
    {
        private const string PTMP = "TEMP_";                // prefix pro jména dočasných tabulek

        private string TypDb;
        private bool testMode;
        private OdbcCommand commandODBC;
        private string connectString;

        /// <summary>
        /// konstruktor objektu SqlFunc s COMMANDem
        /// </summary>
        /// <param name="pTypDb">typ databáze</param>
        /// <param name="pCommandODBC">SqlCommand</param>
        /// <param name="pTestMode">test, že běžím v testovacím režimu</param>
        public SqlFunc(string pTypDb, OdbcCommand pCommandODBC, bool pTestMode)
        {
            TypDb = pTypDb;
            testMode = pTestMode;
            commandODBC = pCommandODBC;
        }

        /// <summary>
        /// konstruktor objektu SqlFunc s connectStringem
        /// </summary>
        /// <param name="pTypDb">typ databáze</param>
        /// <param name="pConnectString">string pro připojení k serveru</param>
        /// <param name="pTestMode">test, že běžím v testovacím režimu</param>
        public SqlFunc(string pTypDb, string pConnectString, bool pTestMode)
        {
            TypDb = pTypDb;
            testMode = pTestMode;
            connectString = pConnectString;
        }


        /// <summary>
        /// funkce, která vrací jméno TMP tabulky
        /// </summary>
        /// <param name="tableNameDefa">aktuální jméno tabulky, nebo ""</param>
        /// <returns>string => jméno Temp tabulky</returns>
        public string rTmpTableName(string tableNameDefa, ref string succesLog, StreamWriter wriLog)
        {
            // The prefix is added only once, so a name that already starts with TEMP_ is not
            // prefixed again.
            string outTableName = tableNameDefa.Trim();
            if (!outTableName.StartsWith(PTMP, StringComparison.Ordinal))
                outTableName = PTMP + outTableName;

            switch (TypDb)
            {
                case "M":       // MSSQL
                    // On MSSQL the "#" makes the table session-local, so no cleanup is needed.
                    outTableName = "#" + outTableName;
                    break;

                case "O":       // Oracle
                    // nejdříve ji zlikviduje (DROP)
                    SqlOraFunc so = new SqlOraFunc();
                    // On Oracle the name is shared, so any leftover table of that name is dropped
                    // first, over the command or, after the connect-string constructor, over its
                    // own connection.
                    if (commandODBC != null)
                        so.OraDropTbl(outTableName.ToUpper(), commandODBC, testMode, ref succesLog, wriLog);
                    else
                        so.OraDropTbl(outTableName.ToUpper(), connectString, testMode, ref succesLog, wriLog);
                    break;
            }

            return outTableName;
        }

        /// <summary>
        /// funkce, která vrací velikost sloupce tabulky
        /// </summary>
        /// <param name="tableName">jméno tabulky</param>
        /// <param name="columnName">jméno sloupce</param>
        /// <returns>short => velikost sloupce, nebo záporný kód chyby</returns>
        public short columnSize(string tableName, string columnName)
        {
            // Error codes: -2 unknown TypDb, -3 connection failure, -4 no matching column, -5
            // query failure.
            short retSize = -1;
            string sqlString;

            switch (TypDb)
            {
                case "M":       // MSSQL
                    sqlString = "SELECT  max_length "
                    + " FROM sys.columns WHERE object_id = OBJECT_ID(?) "
                    + "AND name = ?";
                    break;

                case "O":       // Oracle
                    sqlString = "SELECT  DATA_LENGTH "
                    + " FROM ALL_TAB_COLUMNS WHERE TABLE_NAME = ? "
                    + "AND COLUMN_NAME = ?";
                    break;

                default:
                    return -2;
            }

            try
            {
                using (OdbcConnection sqlConn = new OdbcConnection(connectString))
                {
                    sqlConn.ConnectionTimeout = UniConstants.timeODBCconn;      // timeout je 5 sekund
                    sqlConn.Open();
                    try
                    {
                        using (OdbcCommand sqlComm = new OdbcCommand(sqlString, sqlConn))
                        {
                            sqlComm.CommandTimeout = UniConstants.timeODBCcom;      // timeout je 5 sekund
                            // Both names are uppercased because Oracle's dictionary stores
                            // unquoted identifiers in upper case.
                            sqlComm.Parameters.AddWithValue("tableName", tableName.ToUpper());
                            sqlComm.Parameters.AddWithValue("columnName", columnName.ToUpper());
                            object objSize = sqlComm.ExecuteScalar();
                            if (objSize == null)
                                retSize = -4;       // tabulka nenalezena
                            else
                                retSize = Convert.ToInt16(objSize);
                        }
                    }
                    catch
                    {
                        return -5;                             // potize se SQL dotazem
                    }
                }
            }
            catch
            {
                return -3;
            }
            return retSize;
        }

    }
}
