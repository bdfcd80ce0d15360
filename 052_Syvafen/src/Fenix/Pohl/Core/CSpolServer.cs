/*
 * Exposes two database helpers to COM through ISpolServer. Both run on the CDbServer taken from
 * CUniServer.DbServer() at construction. CreateTemporaryTable rewrites the caller's SQL so that
 * the table it names becomes a temporary table for the current database type. It runs the SQL only
 * if no such table exists yet, and returns the name that later queries must use.
 */
using System.Linq;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Pohledavky;
using Syvafen.Fenix.Com.UniServer;
using VBGUID = Microsoft.VisualBasic.ComClassAttribute;

namespace Syvafen.Fenix.Pohl.Core
{
    /// <summary>
    /// Implementace COM rozhraní. 
    /// </summary>
    [VBGUID("E79A1460-57FE-491D-8272-5CDB4FCADC63", "D77A500B-D1FE-4C56-BB6B-A0F83B937C7D", "8E6B4D35-663E-44AE-AB80-B99D6161164A")]
    [ComDefaultInterface(typeof(ISpolServer))]
    public class CSpolServer : ISpolServer
    {
        /// <summary>
        /// Shared by both public methods and assigned only in Inicializace, which the constructor
        /// calls.
        /// </summary>
        private CDbServer _dbServer;

        public short DatIdAplikace(string prefixAplikace)
        {
            CAplikace aplikace = new CAplikace();
            // A new CAplikace is made on each call and queried against the shared _dbServer.
            return aplikace.DatIdAplikace(prefixAplikace, _dbServer);
        }

        public string CreateTemporaryTable(string sqlCreateQuery, string suggestedTableName, bool throwErrorIfExists)
        {
            string returnValue;
            // Tokens are split on single spaces only, so the name must stand as its own token,
            // spelled exactly as suggestedTableName, for the IndexOf lookups below to find it.
            var queryItems = sqlCreateQuery.Split(' ').ToList();
            if (_dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                _dbServer.DatTypDatabaze() == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra)
            {
                var isCreateTable = !string.IsNullOrWhiteSpace(queryItems.FirstOrDefault(item => item.ToUpper().Equals("CREATE")));

                int index = queryItems.IndexOf(suggestedTableName);

                // Names are compared case-insensitively, and apostrophes are doubled so the name
                // stays inside the string literal.
                string sqlCommand = string.Format("SELECT count(*) FROM all_tables where lower(TABLE_NAME) = lower('{0}')", suggestedTableName.Replace("'", "''"));
                if (_dbServer.GetScalar(sqlCommand) == 0)
                {
                    if (isCreateTable)
                    {
                        queryItems[index] = suggestedTableName;
                        // Example: CREATE TABLE tmp_x (id NUMBER) has tmp_x at index 2, so it runs
                        // as CREATE GLOBAL TEMPORARY TABLE tmp_x (id NUMBER) ON COMMIT PRESERVE
                        // ROWS.
                        queryItems.Insert(index - 1, "GLOBAL TEMPORARY");
                        queryItems.Add("ON COMMIT PRESERVE ROWS");
                        string query = string.Join(" ", queryItems);
                        _dbServer.ProvestSqlPrikaz(query);
                    }
                    else
                    {
                        // Removing the name first keeps index-1 on the token before it. Example:
                        // SELECT a INTO tmp_x FROM t runs as Create Global Temporary Table tmp_x
                        // as SELECT a FROM t.
                        queryItems.RemoveAt(index);
                        queryItems.RemoveAt(index - 1);
                        queryItems.Insert(0, string.Format("Create Global Temporary Table {0} as", suggestedTableName));
                        var query = string.Join(" ", queryItems);
                        _dbServer.ProvestSqlPrikaz(query);
                    }
                }
                else
                {
                    // With the flag false, an existing table is reused: nothing runs and its name
                    // is returned.
                    if (throwErrorIfExists)
                    {
                        throw new PohlException("Tabulku {0} nelze založit, protože již existuje", suggestedTableName);
                    }
                }
                returnValue = suggestedTableName;
            }
            else
            {
                // Other database types get a # prefix, which SQL Server uses for a session-local
                // temporary table.
                returnValue = string.Format("#{0}", suggestedTableName);
                string sqlCommand = string.Format("Select Count(*) From tempdb..sysobjects where id = OBJECT_ID(N'tempdb..{0}')", returnValue.Replace("'", "''"));
                if (_dbServer.GetScalar(sqlCommand) == 0)
                {
                    var index = queryItems.IndexOf(suggestedTableName);
                    // E.g. SELECT * INTO tmp_x FROM t runs as SELECT * INTO #tmp_x FROM t.
                    queryItems[index] = returnValue;
                    sqlCommand = string.Join(" ", queryItems);
                    _dbServer.ProvestSqlPrikaz(sqlCommand);
                }
                else
                {
                    if (throwErrorIfExists)
                    {
                        throw new PohlException("Tabulku {0} nelze založit, protože již existuje", suggestedTableName);
                    }
                }
            }
            return returnValue;
        }

        #region konstrukce, inicializace, destrukce

        private void Inicializace()
        {
            _dbServer = CUniServer.DbServer();
        }

        public CSpolServer()
        {
            this.Inicializace();
        }
        #endregion
    }
}
