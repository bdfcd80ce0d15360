using System;
using System.Data.Odbc;
using System.IO;
using sys = System;

namespace SqlOracleTool
{
    public class SqlOraFunc
    {
        /// <summary>
        /// Width the log messages are padded to with dashes.
        /// </summary>
        private const short LL = 78;                // string se znaky na délku vyp,isU
        private const string ES = "";               // prázdný string
        private const string NR = "\r\n";               // prázdný string

        /// <summary>
        /// Funkce DropTable kontroluje, zda tabulka existuje, a pokud anon je následně ji smaž (jen jednu).
        /// Voláno s DROP jména a ConnectStringem. Nepoužívá EXCEPTION
        /// </summary>
        /// <param name="tableName">jméno temp tabulky</param>
        /// <param name="connectString">connect String</param>
        /// <param name="testMode">zda jsme v testovacím režimu</param>
        /// <param name="wriLog">open Stream do logovacíſo souboru</param>
        /// <returns>true, nebo false</returns>
        public bool OraDropTbl(string tableName, string connectString, bool testMode, ref string succesLog, StreamWriter wriLog)
        {
            // This overload opens its own connection; any exception is swallowed, which leaves
            // false and an empty or partial resultDrop.
            bool retstav = false;
            string resultDrop = "";
            using (OdbcConnection sqlConnection = new OdbcConnection(connectString))
            {
                try
                {
                    sqlConnection.Open();
                    using (OdbcCommand commandORA = new OdbcCommand())
                    {
                        commandORA.Connection = sqlConnection;
                        retstav = DropTable(tableName, commandORA, ref resultDrop, testMode);
                    }
                }
                catch (sys.Exception)
                {
                }
            }

            succesLog += NR + resultDrop;
            // wriLog must be an open writer; it is written to on every call, even after a failure.
            wriLog.WriteLine(resultDrop);
            return retstav;
        }

        /// <summary>
        /// Funkce DropTable kontroluje, zda tabulka existuje, a pokud anon je následně ji smaž (jen jednu).
        /// Voláno s CommandODBCem
        /// </summary>
        /// <param name="tableName">jméno temp tabulky</param>
        /// <param name="testMode">zda runime test mode</param>
        /// <returns>true, nebo false</returns>
        public bool OraDropTbl(string tableName, OdbcCommand commandODBC, bool testMode, ref string succesLog, StreamWriter wriLog)
        {
            string resultDrop = "";
            bool retstav = DropTable(tableName, commandODBC, ref resultDrop, testMode);

            succesLog += NR + resultDrop;
            wriLog.WriteLine(resultDrop);
            return retstav;
        }

        /// <summary>
        /// Funkce DropTable kontroluje, zda tabulka existuje, a pokud anon je následně ji smaž (jen jednu).
        /// </summary>
        /// <param name="tableName">jméno temp tabulky</param>
        /// <returns>true, nebo false</returns>
        public bool OraDropTbl(string tableName, OdbcCommand commandODBC, bool testMode, ref string succesLog)
        {
            string resultDrop = "";
            bool retstav = DropTable(tableName, commandODBC, ref resultDrop, testMode);

            // Same as the overload above, but only appends to succesLog and writes nothing to a
            // stream.
            succesLog += NR + resultDrop;
            return retstav;
        }

        // PRIVATE funkce k této třídě
        /// <summary>
        ///  drop jedné tabulky
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="commandODBC"></param>
        /// <param name="resultDrop"></param>
        /// <param name="testMode"></param>
        /// <returns></returns>
        private bool DropTable(string tableName, OdbcCommand commandODBC, ref string resultDrop, bool testMode)
        {
            // Returns false if the lookup or the drop fails, or if the name lacks TEMP_; a missing
            // table still returns true.
            bool retstav = true;
            bool ifExists = false;

            // USER_TABLES holds only the current schema's tables, and the match is exact, so the
            // name must be passed in upper case.
            commandODBC.CommandText = "SELECT table_name FROM USER_TABLES where table_name=? ";
            // The shared command may still carry parameters from earlier use; they are cleared
            // both before and after so the DDL below runs with none.
            commandODBC.Parameters.Clear();
            commandODBC.Parameters.AddWithValue("table_name", tableName);

            try
            {
                using (OdbcDataReader dr = commandODBC.ExecuteReader())
                {

                    if (dr.HasRows)
                    {
                        ifExists = true;
                        if (testMode)
                            resultDrop += NR + ("--- Našel TMP před DROP --- ").PadRight(LL, '-');
                    }
                    else
                        if (testMode)
                        {
                            resultDrop += NR + ("--- NEnašel před DROP: " + NR + commandODBC.CommandText).PadRight(LL, '-');
                        }
                }
            }
            catch (Exception e)
            {
                resultDrop += NR + ("! - chyba v: Hledej tabulku k DROPu ").PadRight(LL, '-') + NR + e.ToString();
                retstav = false;
            }
            commandODBC.Parameters.Clear();

            if (ifExists)
            {
                // Guard so that only tables named TEMP_... can ever be dropped here, whatever name
                // the caller passes.
                if (!tableName.StartsWith("TEMP_", StringComparison.Ordinal))
                {
                    resultDrop += NR + ("! - Nekorektní jméno dočasné tabulky k DROPu: " + tableName).PadRight(LL, '-');
                    retstav = false;
                }
                else
                {
                    try
                    {
                        // The name is joined into the SQL text because DDL cannot take bind
                        // parameters; only the TEMP_ check above limits it.
                        commandODBC.CommandText = "TRUNCATE TABLE " + tableName;
                        int ret = commandODBC.ExecuteNonQuery();
                        if (testMode)
                            resultDrop += NR + ("! - TRUNCATE výsledek: " + ret.ToString()).PadRight(LL, '-');

                        // PURGE skips the recycle bin, so the table cannot be restored by
                        // flashback.
                        commandODBC.CommandText = "DROP TABLE " + tableName + " PURGE";
                        ret = commandODBC.ExecuteNonQuery();
                        if (testMode)
                            resultDrop += NR + ("! - DROP výsledek: " + ret.ToString()).PadRight(LL, '-');
                    }
                    catch (Exception e)
                    {
                        resultDrop += NR + ("! - chyba v: DROP table ").PadRight(LL, '-') + NR + e.ToString();
                        retstav = false;
                    }
                }
            }
            return retstav;
        }

    }
}
