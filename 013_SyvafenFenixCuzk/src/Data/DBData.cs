/*
 * Reads, updates and inserts rows in an OLE DB database reached through KnihovnaCuzk.ConnString.
 * The class has no fields, so no state is shared between calls and each public method opens and
 * closes its own connection. Reads and the single-row updates bind positional "?" parameters. Most
 * Insert* methods instead build a literal INSERT statement as text, then either run it at once
 * through VykonejPrikaz or return it through an out string for the caller to run later. Every
 * write runs in its own ReadCommitted transaction that is committed after execution or rolled back
 * before a wrapped Exception is rethrown.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;
using System;
using System.Data;
using System.Data.OleDb;
using System.Text;

namespace Syvafen.Fenix.Cuzk.Data
{
    /// <summary>
    /// Třída pro komunikaci s databází
    /// </summary>
    public class DBData
    {
        /// <summary>
        /// Vrací další identifikátor pro danou tabulku
        /// </summary>
        /// <param name="jmenoTabulky">jméno tabulky, ve které pokládáme za maximum</param>
        /// <param name="jmenoSloupce">jméno sloupce, ze ktereho ziskavame id</param>
        /// <param name="conn">připojení</param>
        /// <param name="transaction">transakce</param>
        internal long GetNextID(string jmenoTabulky, string jmenoSloupce, OleDbConnection conn, OleDbTransaction transaction = null)
        {
            // Stays -1 only when MAX returns a value whose text does not parse as a long; an empty
            // table gives 1 and a stored maximum of 41 gives 42.
            var returnVal = -1L;
            long val;
            object obj;
            // Records whether this call opened the connection, so the finally block closes only
            // what it opened. A connection passed in already open, like the one LogFenixEvent
            // holds inside its transaction, is left open for the caller.
            var zaviratSpojeni = false;
            if (conn.State != ConnectionState.Open)
            {
                zaviratSpojeni = true;
                conn.Open();
            }
            // Table and column names are concatenated into the statement text rather than bound,
            // so callers must pass plain identifiers. The command is created before the try, so
            // the finally block always disposes it once execution reaches the try.
            var sqlCommand = new OleDbCommand(
                "SELECT MAX(" + jmenoSloupce + ") FROM " + jmenoTabulky, conn);
            try
            {
                // A connection with a pending local transaction only runs commands enlisted in
                // that transaction, so the caller's transaction must be attached before
                // ExecuteScalar whenever one is given.
                if (transaction != null)
                    sqlCommand.Transaction = transaction;
                obj = sqlCommand.ExecuteScalar();
                // MAX over an empty table yields DBNull, so numbering starts at 1. Otherwise the
                // value goes through its string form, so any integral provider type is accepted,
                // e.g. an Int32 41 or a decimal 41 both give 42.
                if (obj is DBNull)
                    returnVal = 1;
                else if (long.TryParse(obj.ToString(), out val))
                    returnVal = val + 1;
            }
            catch (Exception e)
            {
                // Only failures inside the try land here, i.e. attaching the transaction,
                // executing or parsing. The column and table names go into the message and the
                // original exception is kept as InnerException.
                throw new Exception(
                    string.Format("Chyba zjištění <{0}> v tabulce <{1}>", jmenoSloupce, jmenoTabulky), e);
            }
            finally
            {
                // The connection is closed before the command is disposed, and only when this
                // method was the one that opened it.
                if (zaviratSpojeni)
                    conn.Close();
                sqlCommand.Dispose();
            }

            // The caller receives 1, MAX+1, or -1 when the maximum could not be parsed.
            return returnVal;
        }

        /// <summary>
        /// Vrací informace o oprávněném subjektu
        /// </summary>
        /// <param name="posIdent">identifikátor oprávněného subjektu</param>
        /// <param name="result">výsledek</param>
        /// <returns>oprávněný subjekt</returns>
        public CMOpSub DatOpSub(string posIdent, out Result result)
        {
            // A CMOpSub is returned on every path, even when nothing was read. Callers must check
            // result.State to tell a loaded record from a missing identifier or a failed query. A
            // query that matches no row also ends as Ok, with an all-default instance.
            CMOpSub instance = new CMOpSub();
            result = new Result();
            var sql = string.Empty;
            // A null or empty identifier skips the database entirely and ends with a Warning.
            if (!string.IsNullOrEmpty(posIdent))
            {
                // Collects progress text. On success it becomes result.Description; on failure it
                // becomes result.Message, together with the exception text.
                var sb = new StringBuilder();
                sb.AppendLine("Čtení tabulky rkn_opsu.");
                // The column order here fixes the reader ordinals 0 to 37 used below. Adding,
                // removing or reordering a column means renumbering every GetXxx call that follows
                // it.
                sql = "SELECT id_opsu, id_iskn, opsub_type, charos, ico, doplico, onazev, nazev_u, id_je_1_bsm";
                sql += ", id_je_2_bsm, rodne_cislo, titul_pred, jmeno, jmeno_u, prijmeni, prijmeni_u, titul_za";
                sql += ", cisdom, cisori, nazev_ulice, cast_obce, obec, okres, stat, psc, id_zdroj, sd, datum_vzniku";
                sql += ", datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani, mestska_cast, cp_ce, datum_vzniku2";
                sql += ", rizeni_id_vzni2, kod_adrm, id_nadrizene_po";
                sql += " FROM fenix.rkn_opsu";
                // OLE DB binds "?" markers by position, not by name, so the "@id_iskn" name given
                // to the parameter is only a label.
                sql += " WHERE id_iskn=?";
                using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
                {
                    try
                    {
                        conn.Open();
                        using (var cmd = new OleDbCommand(sql, conn))
                        {
                            // The identifier is sent as a VarChar parameter, so it is compared as
                            // text against id_iskn.
                            cmd.Parameters.Add(new OleDbParameter("@id_iskn", OleDbType.VarChar)).Value = posIdent;
                            using (var dr = cmd.ExecuteReader())
                            {
                                // Each row read overwrites every property of the same instance. If
                                // several rows share the identifier, the last row read wins.
                                while (dr.Read())
                                {
                                    // The first four columns are read without a DBNull check, so a
                                    // null in any of them throws and ends as UnspeciffiedError.
                                    // The typed getters also require the provider type to match
                                    // exactly, e.g. GetInt16 on an Int32 column throws.
                                    instance.Id = dr.GetInt32(0);
                                    instance.PosIdent = dr.GetString(1);
                                    instance.OpSubType = dr.GetString(2);
                                    instance.CharOS = dr.GetInt16(3);
                                    // Nullable numeric columns become 0 and nullable text columns
                                    // become an empty string. Afterwards a stored null cannot be
                                    // told apart from a stored 0 or "".
                                    instance.ICO = dr.IsDBNull(4) ? 0 : dr.GetInt32(4);
                                    instance.DoplICO = dr.IsDBNull(5) ? (short)0 : dr.GetInt16(5);
                                    instance.ObchNazev = dr.IsDBNull(6) ? string.Empty : dr.GetString(6);
                                    instance.ObchNazevU = dr.IsDBNull(7) ? string.Empty : dr.GetString(7);
                                    instance.IdJe1BSM = dr.IsDBNull(8) ? string.Empty : dr.GetString(8);
                                    instance.IdJe2BSM = dr.IsDBNull(9) ? string.Empty : dr.GetString(9);
                                    instance.RodneCislo = dr.IsDBNull(10) ? string.Empty : dr.GetString(10);
                                    instance.TitulyPred = dr.IsDBNull(11) ? string.Empty : dr.GetString(11);
                                    instance.Jmeno = dr.IsDBNull(12) ? string.Empty : dr.GetString(12);
                                    instance.JmenoU = dr.IsDBNull(13) ? string.Empty : dr.GetString(13);
                                    instance.Prijmeni = dr.IsDBNull(14) ? string.Empty : dr.GetString(14);
                                    instance.PrijmeniU = dr.IsDBNull(15) ? string.Empty : dr.GetString(15);
                                    instance.TitulyZa = dr.IsDBNull(16) ? string.Empty : dr.GetString(16);
                                    instance.CisDomovni = dr.IsDBNull(17) ? 0 : dr.GetInt32(17);
                                    instance.CisOrient = dr.IsDBNull(18) ? string.Empty : dr.GetString(18);
                                    instance.NazevUlice = dr.IsDBNull(19) ? string.Empty : dr.GetString(19);
                                    instance.CastObce = dr.IsDBNull(20) ? string.Empty : dr.GetString(20);
                                    instance.Obec = dr.IsDBNull(21) ? string.Empty : dr.GetString(21);
                                    instance.Okres = dr.IsDBNull(22) ? string.Empty : dr.GetString(22);
                                    instance.Stat = dr.IsDBNull(23) ? string.Empty : dr.GetString(23);
                                    instance.PSC = dr.IsDBNull(24) ? 0 : dr.GetInt32(24);
                                    instance.IdZdroj = dr.IsDBNull(25) ? string.Empty : dr.GetString(25);
                                    instance.StavDat = dr.IsDBNull(26) ? (short)0 : dr.GetInt16(26);
                                    // A missing date is replaced by ConstantsFxI.conMaxDate rather
                                    // than DateTime.MinValue, so callers compare against that
                                    // constant to detect "no date".
                                    instance.DatumVzniku = dr.IsDBNull(27)
                                        ? ConstantsFxI.conMaxDate
                                        : dr.GetDateTime(27);
                                    instance.DatumZaniku = dr.IsDBNull(28)
                                        ? ConstantsFxI.conMaxDate
                                        : dr.GetDateTime(28);
                                    instance.PriznKontex = dr.IsDBNull(29) ? (short)0 : dr.GetInt16(29);
                                    // Null procedure identifiers become decimal.Zero.
                                    instance.RizeniIdVzni = dr.IsDBNull(30) ? decimal.Zero : dr.GetDecimal(30);
                                    instance.RizeniIdZani = dr.IsDBNull(31) ? decimal.Zero : dr.GetDecimal(31);
                                    instance.MestskaCast = dr.IsDBNull(32) ? string.Empty : dr.GetString(32);
                                    instance.CPCE = dr.IsDBNull(33) ? (short)0 : dr.GetInt16(33);
                                    instance.DatumVzniku2 = dr.IsDBNull(34)
                                        ? ConstantsFxI.conMaxDate
                                        : dr.GetDateTime(34);
                                    instance.RizeniIdVzni2 = dr.IsDBNull(35) ? decimal.Zero : dr.GetDecimal(35);
                                    instance.KodAdrm = dr.IsDBNull(36) ? 0 : dr.GetInt32(36);
                                    instance.IdNadrizenePo = dr.IsDBNull(37) ? string.Empty : dr.GetString(37);
                                }
                            }
                        }

                        // The connection is closed explicitly before the using block disposes it,
                        // and the Ok state is set only after all rows have been read.
                        conn.Close();
                        sb.AppendLine("Ukončeno čtení tabulky rkn_opsu.");
                        result.State = EnResultState.Ok;
                        result.Description = sb.ToString();
                    }
                    catch (Exception e)
                    {
                        // Any failure, including a failure to open the connection or a cast error
                        // on a column, is reported through result rather than thrown.
                        // result.Message then carries both e.Message and the stack trace.
                        result.State = EnResultState.UnspeciffiedError;
                        sb.AppendLine("Chyba při načítání údajů oprávněného subjektu: ");
                        sb.Append(e.Message);
                        sb.AppendLine("Upřesnění:");
                        sb.AppendLine(e.StackTrace);
                        result.Message = sb.ToString();
                    }
                }
            }
            else
            {
                // Reached only for a null or empty identifier; no connection is opened.
                result.Message = "DatOpSub - Nezadaný identifikátor PosIdent!";
                result.State = EnResultState.Warning;
            }

            // Callers get the default instance on the warning and error paths.
            return instance;
        }

        /// <summary>
        /// Opravuje OpSub.
        /// </summary>
        public bool OpravitOpsub(CMOpSub cmOpsub)
        {
            // Returns true on every completed path; any failure surfaces as an exception, never as
            // false.
            var result = true;

            // Declared outside the try so the catch can roll it back. It stays null when Open or
            // BeginTransaction fails, hence the null-conditional Rollback.
            OleDbTransaction transaction = null;

            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    // The update runs in its own ReadCommitted transaction on a fresh connection,
                    // so it does not join any transaction the caller may have open.
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);

                    // Only the name, title, personal-number and address columns are rewritten;
                    // keys, dates, state and procedure columns keep their stored values. There are
                    // 19 SET markers plus the WHERE marker, 20 in all.
                    using (var cmd = new OleDbCommand(
                        "UPDATE rkn_opsu" +
                        " SET onazev=?, nazev_u=?, rodne_cislo=?, titul_pred=?, titul_za=?" +
                        ", jmeno=?, jmeno_u=?, prijmeni=?, prijmeni_u=?" +
                        ", cisdom=?, cisori=?, nazev_ulice=?, cast_obce=?, obec=?, okres=?, stat=?, psc=?, mestska_cast=?, cp_ce=?" +
                        " WHERE id_iskn =?", conn, transaction))
                    {
                        // Parameters must be added in exactly the order of the "?" markers in the
                        // statement, because OLE DB binds them by position.
                        cmd.Parameters.Add(new OleDbParameter("@onazev", OleDbType.VarChar)).Value =
                            cmOpsub.ObchNazev;
                        cmd.Parameters.Add(new OleDbParameter("@nazev_u", OleDbType.VarChar)).Value =
                            cmOpsub.ObchNazevU;

                        cmd.Parameters.Add(new OleDbParameter("@rodne_cislo", OleDbType.VarChar)).Value =
                            cmOpsub.RodneCislo;
                        cmd.Parameters.Add(new OleDbParameter("@titul_pred", OleDbType.VarChar)).Value =
                            cmOpsub.TitulyPred;
                        cmd.Parameters.Add(new OleDbParameter("@titul_za", OleDbType.VarChar)).Value =
                            cmOpsub.TitulyZa;
                        cmd.Parameters.Add(new OleDbParameter("@jmeno", OleDbType.VarChar)).Value =
                            cmOpsub.Jmeno;
                        cmd.Parameters.Add(new OleDbParameter("@jmeno_u", OleDbType.VarChar)).Value =
                            cmOpsub.JmenoU;
                        cmd.Parameters.Add(new OleDbParameter("@prijmeni", OleDbType.VarChar)).Value =
                            cmOpsub.Prijmeni;
                        cmd.Parameters.Add(new OleDbParameter("@prijmeni_u", OleDbType.VarChar)).Value =
                            cmOpsub.PrijmeniU;

                        // House number, postal code and cp_ce are sent as Integer, while the
                        // orientation number (cisori) is text.
                        cmd.Parameters.Add(new OleDbParameter("@cisdom", OleDbType.Integer)).Value =
                            cmOpsub.CisDomovni;
                        cmd.Parameters.Add(new OleDbParameter("@cisori", OleDbType.VarChar)).Value =
                            cmOpsub.CisOrient;
                        cmd.Parameters.Add(new OleDbParameter("@nazev_ulice", OleDbType.VarChar)).Value =
                            cmOpsub.NazevUlice;
                        cmd.Parameters.Add(new OleDbParameter("@cast_obce", OleDbType.VarChar)).Value =
                            cmOpsub.CastObce;
                        cmd.Parameters.Add(new OleDbParameter("@obec", OleDbType.VarChar)).Value =
                            cmOpsub.Obec;
                        cmd.Parameters.Add(new OleDbParameter("@okres", OleDbType.VarChar)).Value =
                            cmOpsub.Okres;
                        cmd.Parameters.Add(new OleDbParameter("@stat", OleDbType.VarChar)).Value =
                            cmOpsub.Stat;
                        cmd.Parameters.Add(new OleDbParameter("@psc", OleDbType.Integer)).Value =
                            cmOpsub.PSC;
                        cmd.Parameters.Add(new OleDbParameter("@mestska_cast", OleDbType.VarChar)).Value =
                            cmOpsub.MestskaCast;
                        cmd.Parameters.Add(new OleDbParameter("@cp_ce", OleDbType.Integer)).Value =
                            cmOpsub.CPCE;
                        // The last parameter feeds the WHERE clause. Every row with that id_iskn
                        // is updated, and a match of zero rows is not treated as an error because
                        // the affected count is not checked.
                        cmd.Parameters.Add(new OleDbParameter("@id_iskn", OleDbType.VarChar)).Value =
                            cmOpsub.PosIdent;
                        cmd.ExecuteNonQuery();
                        // Commit happens inside the using block, before the command is disposed.
                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    // A failed rollback is swallowed so that the original exception, not the
                    // rollback error, reaches the caller.
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // The original exception is kept as InnerException and its message is appended
                    // to the fixed text.
                    throw new Exception("Nastala chyba zaznamenávání události:\r\n" + ex.Message, ex);
                }
            }

            return result;
        }

        /// <summary>
        /// Ukládá záznam do tabulky RKN_LOG_WS
        /// </summary>
        public void LogFenixEvent(CMLogWS cmLogWs)
        {
            // Declared outside the try so the catch can roll it back; it stays null if opening the
            // connection fails.
            OleDbTransaction transaction = null;

            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);

                    // The next key is read through the same open connection and transaction, so
                    // GetNextID leaves both open. The long result is cast to int; e.g. a current
                    // MAX(id_log_ws) of 41 gives the new row 42.
                    cmLogWs.IdLogWs = (int)GetNextID("rkn_log_ws", "id_log_ws", conn, transaction);
                    // Both the generated id and the write timestamp are stored back into the
                    // caller's object before the insert runs. The caller can see them afterwards,
                    // even when the insert then fails.
                    cmLogWs.DatumZapis = DateTime.Now;

                    // Thirteen columns and thirteen "?" markers; the parameters below are added in
                    // the same order.
                    using (var cmd = new OleDbCommand("INSERT INTO rkn_log_ws (id_log_ws, apl_system" +
                                                      ", apl_zkratka, ucel, klic, ws_system, ws_nazev, ws_stav, data, pozn, uziv, login_uziv, datum_zapis)" +
                                                      " VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?)", conn, transaction))
                    {
                        // The order of these Add calls must follow the column list, because
                        // binding is positional.
                        cmd.Parameters.Add(new OleDbParameter("@id_log_ws", OleDbType.Integer)).Value =
                            cmLogWs.IdLogWs;
                        cmd.Parameters.Add(new OleDbParameter("@apl_system", OleDbType.Integer)).Value =
                            cmLogWs.AplSystem;
                        cmd.Parameters.Add(new OleDbParameter("@apl_zkratka", OleDbType.VarChar)).Value =
                            cmLogWs.AplZkratka;
                        cmd.Parameters.Add(new OleDbParameter("@ucel", OleDbType.VarChar)).Value =
                            cmLogWs.Ucel;
                        cmd.Parameters.Add(new OleDbParameter("@klic", OleDbType.VarChar)).Value =
                            cmLogWs.Klic;
                        cmd.Parameters.Add(new OleDbParameter("@ws_system", OleDbType.Integer)).Value =
                            cmLogWs.WsSystem;
                        cmd.Parameters.Add(new OleDbParameter("@ws_nazev", OleDbType.VarChar)).Value =
                            cmLogWs.WsNazev;
                        cmd.Parameters.Add(new OleDbParameter("@ws_stav", OleDbType.Integer)).Value =
                            cmLogWs.WsStav;
                        cmd.Parameters.Add(new OleDbParameter("@data", OleDbType.VarChar)).Value =
                            cmLogWs.Data;
                        cmd.Parameters.Add(new OleDbParameter("@pozn", OleDbType.VarChar)).Value =
                            cmLogWs.Note;
                        cmd.Parameters.Add(new OleDbParameter("@uziv", OleDbType.VarChar)).Value =
                            cmLogWs.JmenoUziv;
                        cmd.Parameters.Add(new OleDbParameter("@login_uziv", OleDbType.VarChar)).Value =
                            cmLogWs.LoginUziv;
                        // The timestamp is bound as OleDbType.Date rather than formatted into the
                        // text, so no date literal format is involved.
                        cmd.Parameters.Add(new OleDbParameter("@datum_zapis", OleDbType.Date)).Value =
                            cmLogWs.DatumZapis;

                        cmd.ExecuteNonQuery();

                        // Commits the MAX read and the insert together.
                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    // Rollback errors are ignored so the caller sees the failure that caused them.
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // Wraps the failure with the original as InnerException; the caller must
                    // handle it, since the method returns nothing.
                    throw new Exception("Nastala chyba zaznamenávání události:\r\n" + ex.Message, ex);
                }
            }
        }

        /// <summary>
        /// Vykonává predaný Sql příkaz nad databází připojenou v rámci projektu
        /// </summary>
        /// <param name="aSql">Příkaz k vykonání</param>
        public void VykonejPrikaz(string aSql)
        {
            // Declared outside the try so the catch can roll back whatever was started.
            OleDbTransaction transaction = null;

            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);
                    // Any SQL text is run as-is inside its own ReadCommitted transaction. The
                    // Insert* methods use this public overload, because a single string argument
                    // prefers the non-params overload.
                    using (var cmd = new OleDbCommand(aSql, conn, transaction))
                    {
                        // The affected row count is not inspected, so a statement that changes
                        // nothing still commits as success.
                        cmd.ExecuteNonQuery();
                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // The statement text itself is not included, only the database message and the
                    // inner exception.
                    throw new Exception("Nastala chyba při vykonání SQL příkazu:\r\n" + ex.Message, ex);
                }
            }
        }

        /// <summary>
        /// Vykonává predaný Sql příkaz s parametry nad databází připojenou v rámci projektu
        /// </summary>
        /// <param name="aSql">Příkaz k vykonání</param>
        /// <param name="aParametry">Parametry příkazu</param>
        private void VykonejPrikaz(string aSql, params OleDbParameter[] aParametry)
        {
            // With a single string argument, overload resolution picks the public overload instead
            // of this one, so this one is reached only when at least one parameter is passed, as
            // UpdateEvidUziv does.
            OleDbTransaction transaction = null;

            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);
                    using (var cmd = new OleDbCommand(aSql, conn, transaction))
                    {
                        // The array order must match the order of the "?" markers. An
                        // OleDbParameter already held by another command's collection cannot be
                        // added again, so callers must pass freshly created parameters.
                        cmd.Parameters.AddRange(aParametry);
                        cmd.ExecuteNonQuery();
                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // Same wrapping as the public overload; the original exception is kept as
                    // InnerException.
                    throw new Exception("Nastala chyba při vykonání SQL příkazu:\r\n" + ex.Message, ex);
                }
            }
        }

        /// <summary>
        /// ZJišťujeme MaxId
        /// </summary>
        /// <param name="tabulka">Název tabulky</param>
        /// <param name="klic">Název primárního klíče</param>
        public long GetMaxId(string tabulka, string klic)
        {
            // Stays 0 when the table has no rows with a non-null key.
            long maxId = 0;
            var select = string.Empty;

            // Counts non-null keys first. MAX over an empty table would return DBNull, which the
            // private helper cannot cast to int, so an empty table has to be detected by the
            // count.
            select = "SELECT COUNT(" + klic + ") AS pocet FROM " + tabulka;

            // A count of 0 short-circuits to 0 without a second query.
            if (GetMaxId(select) == 0)
                maxId = 0;
            else
            {
                // Runs only after a non-zero count; e.g. keys 3, 7 and 9 give a count of 3 and
                // then a result of 9. The two queries use separate connections, so a row committed
                // between them is visible to the second.
                select = "SELECT max(" + klic + ") AS posl FROM " + tabulka;
                maxId = GetMaxId(select);
            }

            return maxId;
        }

        /// <summary>
        /// Stores aUziv, prefixed with "&amp;", into the uziv column of the RKN_EVID row with the
        /// highest id_evid. Update failures are reported through the returned COMResult, while
        /// failures of the key lookup propagate as exceptions.
        /// </summary>
        public COMResult UpdateEvidUziv(string aUziv)
        {
            COMResult result = new COMResult();
            result.Description = "UpdateEvidUziv";

            // Runs outside any try, so an exception from the key lookup escapes this method
            // instead of being recorded in result.
            var maxIdTab = GetMaxId("RKN_EVID", "id_evid");
            string sqlUziv = string.Empty;

            // A maximum of 0 means the table is empty, so there is no row to update and the error
            // branch below is taken.
            if (maxIdTab > 0)
            {
                // The key is a long formatted into the text. The user name is bound through a
                // parameter, so apostrophes in it need no escaping.
                sqlUziv = @"UPDATE RKN_EVID SET uziv=? WHERE id_evid=" + maxIdTab.ToString();
                try
                {
                    var parametrUziv = new OleDbParameter("@uziv", OleDbType.VarChar);
                    // The stored value is the name with a leading "&"; e.g. "abc" is written as
                    // "&abc".
                    parametrUziv.Value = "&" + aUziv;
                    // Passing a parameter selects the private params overload, which attaches it
                    // to a new command in its own transaction.
                    VykonejPrikaz(sqlUziv, parametrUziv);
                }
                catch (Exception ex)
                {
                    // The full exception text, including its stack trace, goes into Message. On
                    // success State keeps whatever value the COMResult constructor gives it.
                    result.Message = "Nastala neočekávaná chyba při UPDATE evidence!" + Environment.NewLine + ex.ToString();
                    result.State = EnResultState.UnspeciffiedError;
                }
            }
            else
            {
                // Reached when RKN_EVID has no rows.
                result.State = EnResultState.UnspeciffiedError;
                result.Message = "Nastala neočekávaná chyba při zjištění MaxId!";
            }

            return result;
        }

        /// <summary>
        /// Ziskani MaxId
        /// </summary>
        /// <param name="aSql">Příkaz k vykonání</param>
        private long GetMaxId(string aSql)
        {
            // Stays 0 if the scalar cannot be read; a failure there throws rather than returning
            // 0.
            int maxId = 0;

            OleDbTransaction transaction = null;
            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);

                    using (var cmd = new OleDbCommand(aSql, conn, transaction))
                    {
                        // This is an unboxing cast, so the scalar must be a boxed Int32. Any other
                        // numeric type, or DBNull from MAX on an empty table, throws
                        // InvalidCastException and is wrapped below.
                        maxId = (int)cmd.ExecuteScalar();
                        // The transaction only wraps a read, and is committed to end it cleanly.
                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // Wraps the failure with the original exception as InnerException; callers
                    // receive an exception, never a sentinel value.
                    throw new Exception("Nastala chyba při získání ´MAXId:\r\n" + ex.Message, ex);
                }
            }

            return maxId;
        }

        /// <summary>
        /// Vkládá data do tabulky rkn_umisteni
        /// </summary>
        /// <param name="aUmisteni">Třída umisteni</param>
        public COMResult InsertUmisteni(CMUmisteni aUmisteni)
        {
            // Ok is set up front. Failures throw instead of changing State, so a returned result
            // is always Ok.
            COMResult result = new COMResult();
            result.Description = "InsertUmisteni";
            result.State = EnResultState.Ok;

            OleDbTransaction transaction = null;
            using (var conn = new OleDbConnection(KnihovnaCuzk.ConnString))
            {
                try
                {
                    conn.Open();
                    transaction = conn.BeginTransaction(IsolationLevel.ReadCommitted);

                    // The key comes from the passed object rather than being generated here, so
                    // the caller must supply a free id_umisteni.
                    using (var cmd = new OleDbCommand("INSERT INTO rkn_umisteni (id_umisteni, datumcas, uziv, umisteni) VALUES(?, ?, ?, ?)", conn, transaction))
                    {              
                        // Values are bound in column order, with the timestamp as a Date parameter
                        // and the user and location as text.
                        cmd.Parameters.Add(new OleDbParameter("@id_umisteni", OleDbType.Integer)).Value = aUmisteni.IdUmisteni;
                        cmd.Parameters.Add(new OleDbParameter("@datumcas", OleDbType.Date)).Value = aUmisteni.DatumCas;
                        cmd.Parameters.Add(new OleDbParameter("@uziv", OleDbType.VarChar)).Value = aUmisteni.User;
                        cmd.Parameters.Add(new OleDbParameter("@umisteni", OleDbType.VarChar)).Value = aUmisteni.Umisteni;
                        
                        cmd.ExecuteNonQuery();

                        transaction.Commit();
                    }

                    conn.Close();
                }
                catch (Exception ex)
                {
                    try
                    {
                        transaction?.Rollback();
                    }
                    catch
                    {
                    }

                    // Rethrown with the original as InnerException after an attempted rollback.
                    throw new Exception("Nastala chyba při ukládání Umisteni:\r\n" + ex.Message, ex);
                }
            }

            return result;
        }

        /// <summary>
        /// Zdvojuje apostrofy v textové hodnotě vkládané do SQL literálu
        /// </summary>
        private static string ZdvojApostrofy(object hodnota)
        {
            // Doubling every apostrophe keeps a value inside a quoted SQL literal, e.g. a'b
            // becomes a''b. A null input returns null, which StringBuilder.Append adds as nothing,
            // so the literal becomes ''. Non-string values are converted with ToString first.
            return hodnota == null ? null : hodnota.ToString().Replace("'", "''");
        }

        /// <summary>
        /// Vkládá data do tabulky rkn_evid
        /// </summary>
        /// <param name="aEvid">Třída Evid</param>
        /// <param name="aUlozitJednotlive">Zda se bude SQL příkaz ukládat jednotlivě</param>
        /// <param name="aSQL">SQL příkaz nad danou tabulkou</param>
        public COMResult InsertEvid(CMEvid aEvid, bool aUlozitJednotlive, out string aSQL)
        {
            // Follows the same build-then-execute-or-return pattern as every Insert* method below.
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertEvid";
            result.State = EnResultState.Ok;

            // AppendLine leaves a line break after "VALUES(", which SQL treats as whitespace. The
            // break added by the final AppendLine is removed by Trim further down.
            sb.AppendLine("INSERT INTO rkn_evid (id_evid, verze, vytvoreno, puvod, jmeno, platnost_od, platnost_do, zm, dat_aktual, uziv, cteno, osobdata) VALUES(");
            // Id and Cteno are written unquoted, so they must format as plain numbers. Every other
            // value is quoted with its apostrophes doubled.
            sb.Append(aEvid.Id);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aEvid.Verze));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.Vytvoreno));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.Puvod));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.Jmeno));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.PlatnostOd));            
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.PlatnostDo));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.Zm));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.DatAktual));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aEvid.Uziv));
            sb.Append("',");
            sb.Append(aEvid.Cteno);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aEvid.Osobdata));
            sb.AppendLine("')");

            sql = sb.ToString();

            // Removes the trailing line break, so a batch caller receives one statement with no
            // trailing whitespace.
            sql = sql.Trim();

            // True runs the statement now, in its own transaction, and aSQL stays empty. False
            // runs nothing and returns the text through aSQL so the caller can execute it later,
            // possibly together with others.
            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            // Ok is returned regardless of mode; a failure in immediate mode surfaces as the
            // exception from VykonejPrikaz.
            return result;
        }

        /// <summary>
        /// Vkládá data do tabulky rkn_okres
        /// </summary>
        /// <param name="aOkresy">Třída okresy</param>
        /// <param name="aUlozitJednotlive">Jestli se mají ukládat SQL příkazy do DB ihned po vytvoření</param>
        /// <param name="aSQL">SQL příkaz nad danou tabulkou</param>
        public COMResult InsertOkresy(CMOkresy aOkresy, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertOkresy";
            result.State = EnResultState.Ok;

            // Writes into rkn_okre, with values appended in the exact order of the column list,
            // since an INSERT with VALUES matches by position.
            sb.AppendLine("INSERT INTO rkn_okre (id_okre, okres, kraj, cnazev, platnost_od, platnost_do, nuts4, nkraj) VALUES(");
            sb.Append(aOkresy.Id);
            sb.Append(",");
            // District and region codes are unquoted numbers; only the name gets apostrophe
            // doubling.
            sb.Append(aOkresy.OkresKod);
            sb.Append(",");
            sb.Append(aOkresy.RegionCode);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOkresy.Nazev));
            sb.Append("','");
            // Validity dates go in as their ToString text between quotes, without apostrophe
            // doubling. Their text form must therefore be one the database accepts as a date
            // literal.
            sb.Append(aOkresy.PlatnostOd);
            sb.Append("','");
            sb.Append(aOkresy.PlatnostDo);
            sb.Append("','");
            // Nuts4 is quoted as text, while NutsRegionCode (nkraj) closes the list as an unquoted
            // number.
            sb.Append(aOkresy.Nuts4);
            sb.Append("',");
            sb.Append(aOkresy.NutsRegionCode);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_obce INSERT for one municipality. It runs the statement immediately or
        /// returns it through aSQL, depending on aUlozitJednotlive.
        /// </summary>
        public COMResult InsertObce(CMObce aObce, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertObce";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_obce (id_obce, obec, okres, cnazev, platnost_od, platnost_do) VALUES(");
            // Id, municipality code and district code are unquoted numbers, followed by the quoted
            // name and the two quoted validity dates.
            sb.Append(aObce.IdObce);
            sb.Append(",");
            sb.Append(aObce.ObecKod);
            sb.Append(",");
            sb.Append(aObce.OkresKod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aObce.NazevObec));
            sb.Append("','");
            sb.Append(aObce.PlatnostOd);
            sb.Append("','");
            sb.Append(aObce.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_kata INSERT for one cadastral area, executed now or returned through
        /// aSQL.
        /// </summary>
        public COMResult InsertKatuze(CMKatuze aKatuze, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertKatuze";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_kata (id_kata, katuze, obec, cnazev, platnost_od, platnost_do, cislo, ciselna_rada) VALUES(");
            // Cislo and CiselnaRada follow the quoted dates as unquoted numbers, so the closing
            // text is ")" rather than "')".
            sb.Append(aKatuze.IdKata);
            sb.Append(",");
            sb.Append(aKatuze.KatuzeKod);
            sb.Append(",");
            sb.Append(aKatuze.ObecKod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aKatuze.Nazev));
            sb.Append("','");
            sb.Append(aKatuze.PlatnostOd);
            sb.Append("','");
            sb.Append(aKatuze.PlatnostDo);
            sb.Append("',");
            sb.Append(aKatuze.Cislo);
            sb.Append(",");
            sb.Append(aKatuze.CiselnaRada);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the RKN_ZPOC INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertZPOCHN(ConstructionTypeRecord aZPOCHN, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZPOCHN";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO RKN_ZPOC (id_zpoc, kod, cnazev, nemochr, poz, bud, jed, platnost_od, platnost_do) VALUES(");
            sb.Append(aZPOCHN.ConstructionTypeId);
            sb.Append(",");
            sb.Append(aZPOCHN.Kod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aZPOCHN.Nazev));
            sb.Append("',");
            // Nemochr is unquoted. The Pozemek, Budova and Unit flags and the dates that follow
            // are quoted text for poz, bud and jed.
            sb.Append(aZPOCHN.Nemochr);
            sb.Append(",'");            
            sb.Append(aZPOCHN.Pozemek);
            sb.Append("','");
            sb.Append(aZPOCHN.Budova);
            sb.Append("','");
            sb.Append(aZPOCHN.Unit);
            sb.Append("','");
            sb.Append(aZPOCHN.PlatnostOd);
            sb.Append("','");
            sb.Append(aZPOCHN.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_rzo INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertRZO(ProtectionZoneRecord aRZO, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertRZO";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_rzo (id_rzo, id_iskn, zpusoch, par_id, bud_id, jed_id, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani, ps_id) VALUES(");
            // Everything except the two dates is written unquoted. A null property appends nothing
            // and leaves two adjacent commas, so each of these must hold a number.
            sb.Append(aRZO.ProtectionZoneId);
            sb.Append(",");
            sb.Append(aRZO.IdIskn);
            sb.Append(",");
            sb.Append(aRZO.ZpochrKod);
            sb.Append(",");
            sb.Append(aRZO.IdPar);
            sb.Append(",");
            sb.Append(aRZO.IdBud);
            sb.Append(",");
            sb.Append(aRZO.UnitId);
            sb.Append(",");
            sb.Append(aRZO.Sd);
            sb.Append(",'");
            // Only the creation and end dates are quoted, in the middle of the list.
            sb.Append(aRZO.DatumVzniku);
            sb.Append("','");
            sb.Append(aRZO.DatumZaniku);
            sb.Append("',");
            sb.Append(aRZO.Pk);
            sb.Append(",");
            sb.Append(aRZO.IdRizeniVzniku);
            sb.Append(",");
            sb.Append(aRZO.IdRizeniZaniku);
            sb.Append(",");
            sb.Append(aRZO.IdPs);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_zvyp INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertZPVYPO(LandUseRecord aZPVYPO, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZPVYPO";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_zvyp (id_zvyp, kod, cnazev, zkratka, typppd, platnost_od, platnost_do) VALUES(");
            sb.Append(aZPVYPO.LandUseId);
            sb.Append(",");
            sb.Append(aZPVYPO.Kod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aZPVYPO.Nazev));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aZPVYPO.Zkratka));
            sb.Append("',");
            // LandUseKind fills typppd as an unquoted number between the quoted abbreviation and
            // the quoted start date.
            sb.Append(aZPVYPO.LandUseKind);
            sb.Append(",'");
            sb.Append(aZPVYPO.PlatnostOd);
            sb.Append("','");
            sb.Append(aZPVYPO.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_drpo INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertDRUPOZ(LandTypeRecord aDRUPOZ, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertDRUPOZ";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_drpo (id_drpo, kod, cnazev, zempoz, typppd, zkratka, stavparc, platnost_od, platnost_do) VALUES(");
            sb.Append(aDRUPOZ.IdDrpo);
            sb.Append(",");
            sb.Append(aDRUPOZ.Kod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aDRUPOZ.Nazev));
            sb.Append("','");
            // ZemedelskaKultura (zempoz) and StavebniParcela (stavparc) are quoted text, while
            // LandTypeKind (typppd) between them is unquoted.
            sb.Append(aDRUPOZ.ZemedelskaKultura);
            sb.Append("',");
            sb.Append(aDRUPOZ.LandTypeKind);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aDRUPOZ.Zkratka));
            sb.Append("','");
            sb.Append(aDRUPOZ.StavebniParcela);
            sb.Append("','");
            sb.Append(aDRUPOZ.PlatnostOd);
            sb.Append("','");
            sb.Append(aDRUPOZ.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_tprv INSERT with 15 columns, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertTYPRAV(RightTypeRecord aTYPRAV, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertDRUPOZ";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_tprv (id_tprv, kod, tpr_kod, cnazev, vlast, pos, kos, pne, kne, sekce, vlvzt, platnost_od, platnost_do, podil_veritele, poradi) VALUES(");
            sb.Append(aTYPRAV.RightTypeId);
            sb.Append(",'");
            // Code is quoted text for kod, while RightTypeCode follows unquoted for tpr_kod. Of
            // the remaining values, only Nazev gets apostrophe doubling.
            sb.Append(aTYPRAV.Code);
            sb.Append("',");
            sb.Append(aTYPRAV.RightTypeCode);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aTYPRAV.Nazev));
            sb.Append("','");
            sb.Append(aTYPRAV.Vlastnictvi);
            sb.Append("','");
            sb.Append(aTYPRAV.ForPerson);
            sb.Append("','");
            sb.Append(aTYPRAV.ToPerson);
            sb.Append("','");
            sb.Append(aTYPRAV.ProNemovitost);
            sb.Append("','");
            sb.Append(aTYPRAV.KNemovitosti);
            sb.Append("','");
            sb.Append(aTYPRAV.Sekce);
            sb.Append("',");
            // OwnershipRelation (vlvzt) is the one unquoted value after the name; the dates,
            // PodilVeritele and Poradi that follow are all quoted.
            sb.Append(aTYPRAV.OwnershipRelation);
            sb.Append(",'");            
            sb.Append(aTYPRAV.PlatnostOd);
            sb.Append("','");
            sb.Append(aTYPRAV.PlatnostDo);
            sb.Append("','");
            sb.Append(aTYPRAV.PodilVeritele);
            sb.Append("','");
            sb.Append(aTYPRAV.Poradi);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_zpaz INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertZDPAZE(ZdpazeCode aZDPAZE, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZDPAZE";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_zpaz (id_zpaz, kod, cnazev, zkratka, platnost_od, platnost_do) VALUES(");
            sb.Append(aZDPAZE.ZdpazeId);
            sb.Append(",");
            sb.Append(aZDPAZE.Kod);
            sb.Append(",'");
            // Both the name and the abbreviation are escaped, since both are free text.
            sb.Append(ZdvojApostrofy(aZDPAZE.Nazev));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aZDPAZE.Zkratka));
            sb.Append("','");
            sb.Append(aZDPAZE.PlatnostOd);
            sb.Append("','");
            sb.Append(aZDPAZE.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_zvyb INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertZPVYBU(BuildingUseRecord aZPVYBU, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZPVYBU";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_zvyb (id_zvyb, kod, cnazev, zkratka, platnost_od, platnost_do) VALUES(");
            sb.Append(aZPVYBU.BuildingUseId);
            sb.Append(",");
            sb.Append(aZPVYBU.Kod);
            sb.Append(",'");
            // The name and abbreviation are quoted and escaped; the dates are quoted without
            // escaping.
            sb.Append(ZdvojApostrofy(aZPVYBU.Nazev));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aZPVYBU.Zkratka));
            sb.Append("','");
            sb.Append(aZPVYBU.PlatnostOd);
            sb.Append("','");
            sb.Append(aZPVYBU.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_typb INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertTYPBUD(BuildingTypeRecord aTYPBUD, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertTYPBUD";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_typb (id_typb, kod, cnazev, zkratka, cisdomov, platnost_od, platnost_do) VALUES(");
            sb.Append(aTYPBUD.IdTypb);
            sb.Append(",");
            sb.Append(aTYPBUD.Kod);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aTYPBUD.Nazev));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aTYPBUD.Zkratka));
            sb.Append("','");
            // ZadaniCD fills cisdomov as quoted text, placed between the abbreviation and the
            // start date.
            sb.Append(aTYPBUD.ZadaniCD);
            sb.Append("','");
            sb.Append(aTYPBUD.PlatnostOd);
            sb.Append("','");
            sb.Append(aTYPBUD.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_cobc INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertCASOBC(MunicipalPartRecord aCASOBC, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertCASOBC";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_cobc (id_cobc, kcobce, obec, cnazev, platnost_od, platnost_do) VALUES(");
            sb.Append(aCASOBC.IdCobc);
            sb.Append(",");
            // Kod fills kcobce and KodObce fills obec, both as unquoted numbers.
            sb.Append(aCASOBC.Kod);
            sb.Append(",");
            sb.Append(aCASOBC.KodObce);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aCASOBC.Nazev));
            sb.Append("','");
            sb.Append(aCASOBC.PlatnostOd);
            sb.Append("','");
            sb.Append(aCASOBC.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_zurv INSERT with five columns, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertZPURVY(AreaDeterminationRecord aZPURVY, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZPURVY";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_zurv (id_zurv, kod, cnazev, platnost_od, platnost_do) VALUES(");
            sb.Append(aZPURVY.AreaDeterminationId);
            sb.Append(",");
            sb.Append(aZPURVY.Kod);
            sb.Append(",'");
            // Only the name is escaped; the code is numeric and the dates are quoted as-is.
            sb.Append(ZdvojApostrofy(aZPURVY.Nazev));
            sb.Append("','");
            sb.Append(aZPURVY.PlatnostOd);
            sb.Append("','");
            sb.Append(aZPURVY.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_tele INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertTEL(StructureRecord aTEL, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertTEL";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_tele (id_tele, id_iskn, katuze, cteles, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani) VALUES(");
            // All values apart from the two dates are unquoted; CisloTel fills cteles and
            // KatuzeKod fills katuze.
            sb.Append(aTEL.IdTele);
            sb.Append(",");
            sb.Append(aTEL.IdIskn);
            sb.Append(",");
            sb.Append(aTEL.KatuzeKod);
            sb.Append(",");
            sb.Append(aTEL.CisloTel);
            sb.Append(",");
            sb.Append(aTEL.Sd);
            sb.Append(",'");
            sb.Append(aTEL.DatumVzniku);
            sb.Append("','");
            sb.Append(aTEL.DatumZaniku);
            sb.Append("',");
            sb.Append(aTEL.Pk);
            sb.Append(",");
            sb.Append(aTEL.IdRizeniVzniku);
            sb.Append(",");
            sb.Append(aTEL.IdRizeniZaniku);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the 33-column rkn_parc INSERT, executed now or returned through aSQL. Because
        /// values match columns only by position, each Append below must stay aligned with the
        /// column list.
        /// </summary>
        public COMResult InsertPAR(ParcelRecord aPAR, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertPAR";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_parc (id_parc, id_iskn, katuze, druhcis, kcispar, podpar, ze, katuzp, dil, maplis, drpoz, zpvypa, typze, urcvym, vymera, cena_nem, cena_prac, pkn_id, par_type" +
                          ", def_bod, tel_id, par_id, bud_id, identbod, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani, soucasti, ps_id, ident_ps) VALUES(");
            sb.Append(aPAR.IdParc);
            sb.Append(",");
            sb.Append(aPAR.Idiskn);
            sb.Append(",");
            sb.Append(aPAR.Katuze);
            sb.Append(",");
            // NumberTypeCode fills druhcis, CountryCode fills ze, CadastralAreaPartCode fills
            // katuzp and PartCode fills dil.
            sb.Append(aPAR.NumberTypeCode);
            sb.Append(",");
            sb.Append(aPAR.Kcispar);
            sb.Append(",");
            sb.Append(aPAR.Podpar);
            sb.Append(",");
            sb.Append(aPAR.CountryCode);
            sb.Append(",");
            sb.Append(aPAR.CadastralAreaPartCode);
            sb.Append(",");
            sb.Append(aPAR.PartCode);
            sb.Append(",");
            sb.Append(aPAR.Maplis);
            sb.Append(",");
            // LandTypeCode, AreaDeterminationCode, CountryTypeCode and AreaDeterminationMethod
            // fill drpoz, zpvypa, typze and urcvym, in that order.
            sb.Append(aPAR.LandTypeCode);
            sb.Append(",");
            sb.Append(aPAR.AreaDeterminationCode);
            sb.Append(",");
            sb.Append(aPAR.CountryTypeCode);
            sb.Append(",");
            sb.Append(aPAR.AreaDeterminationMethod);
            sb.Append(",");
            sb.Append(aPAR.Vymera);
            sb.Append(",");
            sb.Append(aPAR.CenaNem);
            sb.Append(",");
            sb.Append(aPAR.CenaPrac);
            sb.Append(",");
            // ParcelDetailId fills pkn_id. ParType and DefinitionPoint (def_bod) are quoted
            // without apostrophe doubling.
            sb.Append(aPAR.ParcelDetailId);
            sb.Append(",'");
            sb.Append(aPAR.ParType);
            sb.Append("','");
            sb.Append(aPAR.DefinitionPoint);
            sb.Append("',");
            // StructureId, ParcelRefId and BuildingRefId fill tel_id, par_id and bud_id, followed
            // by the quoted Identbod.
            sb.Append(aPAR.StructureId);
            sb.Append(",");
            sb.Append(aPAR.ParcelRefId);
            sb.Append(",");
            sb.Append(aPAR.BuildingRefId);
            sb.Append(",'");
            sb.Append(aPAR.Identbod);
            sb.Append("',");
            // StatusCode fills sd and ProcessCode fills pk, around the two quoted dates.
            sb.Append(aPAR.StatusCode);
            sb.Append(",'");
            sb.Append(aPAR.DatumVzniku);
            sb.Append("','");
            sb.Append(aPAR.DatumZaniku);
            sb.Append("',");
            sb.Append(aPAR.ProcessCode);
            sb.Append(",");
            sb.Append(aPAR.IdRizeniVzniku);
            sb.Append(",");
            sb.Append(aPAR.IdRizeniZaniku);
            sb.Append(",'");
            // Soucasti is quoted, SheetId fills ps_id unquoted, and the quoted IdentPs closes the
            // list.
            sb.Append(aPAR.Soucasti);
            sb.Append("',");
            sb.Append(aPAR.SheetId);
            sb.Append(",'");
            sb.Append(aPAR.IdentPs);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the 18-column rkn_budo INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertBUD(BuildingRecord aBUD, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertBUD";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_budo (id_budo, id_iskn, typbud, kcobce, cisdom, cena_nem, cena_prac, zpvybu, tel_id, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni" +
                          ", rizeni_id_zani, docasna_stavba, je_soucasti, ps_id) VALUES(");
            sb.Append(aBUD.IdBudo);
            sb.Append(",");
            sb.Append(aBUD.IdIskn);
            sb.Append(",");
            // BuildingTypeCode fills typbud, CastObceKod fills kcobce and BuildingUseCode fills
            // zpvybu, all unquoted.
            sb.Append(aBUD.BuildingTypeCode);
            sb.Append(",");
            sb.Append(aBUD.CastObceKod);
            sb.Append(",");
            sb.Append(aBUD.Cisdom);
            sb.Append(",");
            sb.Append(aBUD.CenaNem);
            sb.Append(",");
            sb.Append(aBUD.CenaPrac);
            sb.Append(",");
            sb.Append(aBUD.BuildingUseCode);
            sb.Append(",");
            sb.Append(aBUD.IdTel);
            sb.Append(",");            
            sb.Append(aBUD.Sd);
            sb.Append(",'");
            sb.Append(aBUD.DatumVzniku);
            sb.Append("','");
            sb.Append(aBUD.DatumZaniku);
            sb.Append("',");
            sb.Append(aBUD.Pk);
            sb.Append(",");
            sb.Append(aBUD.IdRizeniVzniku);
            sb.Append(",");
            sb.Append(aBUD.IdRizeniZaniku);
            sb.Append(",'");
            // DocasnaStavba and JeSoucasti are quoted text, and IdPs closes the list unquoted.
            sb.Append(aBUD.DocasnaStavba);
            sb.Append("','");
            sb.Append(aBUD.JeSoucasti);
            sb.Append("',");
            sb.Append(aBUD.IdPs);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the rkn_ucel INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertUCEL(CMUcel aUCEL, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertZPUCEL";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_ucel (id_ucel, kod, cnazev, platnost_od, platnost_do) VALUES(");
            sb.Append(aUCEL.IdUcel);
            sb.Append(",");
            sb.Append(aUCEL.Kod);
            sb.Append(",'");
            // Only the name is escaped; the code is numeric and the dates are quoted as-is.
            sb.Append(ZdvojApostrofy(aUCEL.Nazev));
            sb.Append("','");
            sb.Append(aUCEL.PlatnostOd);
            sb.Append("','");
            sb.Append(aUCEL.PlatnostDo);
            sb.AppendLine("')");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the 38-column rkn_opsu INSERT, executed now or returned through aSQL. The column
        /// order matches the one DatOpSub reads by ordinal.
        /// </summary>
        public COMResult InsertOPSUB(OperatingSubjectVfkRecord aOPSUB, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertOPSUB";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_opsu (id_opsu, id_iskn, opsub_type, charos, ico, doplico, onazev, nazev_u, id_je_1_bsm, id_je_2_bsm, rodne_cislo, titul_pred, jmeno, jmeno_u, prijmeni, prijmeni_u" +
                          ", titul_za, cisdom, cisori, nazev_ulice, cast_obce, obec, okres, stat, psc, id_zdroj, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani, mestska_cast, cp_ce, datum_vzniku2" +
                          ", rizeni_id_vzni2, kod_adrm, id_nadrizene_po) VALUES(");
            // Id is numeric, but IdIskn is quoted text, matching the VarChar parameter that
            // DatOpSub and OpravitOpsub use to find the row.
            sb.Append(aOPSUB.Id);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOPSUB.IdIskn));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.OpSubType));
            sb.Append("',");
            // CharOS, ICO and DoplICO are unquoted numbers; the text fields that follow are all
            // quoted and escaped.
            sb.Append(aOPSUB.CharOS);
            sb.Append(",");
            sb.Append(aOPSUB.ICO);
            sb.Append(",");
            sb.Append(aOPSUB.DoplICO);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOPSUB.ObchNazev));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.ObchNazevU));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.IdJe1BSM));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.IdJe2BSM));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.RodneCislo));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.TitulyPred));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.Jmeno));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.JmenoU));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.Prijmeni));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.PrijmeniU));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.TitulyZa));
            sb.Append("',");
            // CisDomovni and PSC are unquoted numbers inside the address block, while CisOrient is
            // text.
            sb.Append(aOPSUB.CisDomovni);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOPSUB.CisOrient));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.NazevUlice));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.CastObce));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.Obec));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.Okres));
            sb.Append("','");
            sb.Append(ZdvojApostrofy(aOPSUB.Stat));
            sb.Append("',");
            sb.Append(aOPSUB.PSC);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOPSUB.IdZdroj));
            sb.Append("',");
            // StavDat fills sd unquoted, and the two dates are quoted without escaping.
            sb.Append(aOPSUB.StavDat);
            sb.Append(",'");
            sb.Append(aOPSUB.DatumVzniku);
            sb.Append("','");
            sb.Append(aOPSUB.DatumZaniku);
            sb.Append("',");
            // PriznKontex fills pk, followed by the two procedure ids as unquoted values.
            sb.Append(aOPSUB.PriznKontex);
            sb.Append(",");
            sb.Append(aOPSUB.RizeniIdVzni);
            sb.Append(",");
            sb.Append(aOPSUB.RizeniIdZani);
            sb.Append(",'");
            sb.Append(ZdvojApostrofy(aOPSUB.MestskaCast));
            sb.Append("',");
            // CPCE is numeric, and DatumVzniku2 is a quoted date.
            sb.Append(aOPSUB.CPCE);
            sb.Append(",'");
            sb.Append(aOPSUB.DatumVzniku2);
            sb.Append("',");
            sb.Append(aOPSUB.RizeniIdVzni2);
            sb.Append(",");
            sb.Append(aOPSUB.KodAdrm);
            sb.Append(",'");
            // The parent legal-person id is escaped text and closes the list with "')".
            sb.Append(ZdvojApostrofy(aOPSUB.IdNadrizenePo));
            sb.AppendLine("')");


            // Trimmed below, so the statement returned through aSQL ends at its closing
            // parenthesis.
            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            return result;
        }

        /// <summary>
        /// Builds the 19-column rkn_vlas INSERT, executed now or returned through aSQL.
        /// </summary>
        public COMResult InsertVLA(OwnershipRecord aVLA, bool aUlozitJednotlive, out string aSQL)
        {
            COMResult result;
            var sql = string.Empty;

            StringBuilder sb = new StringBuilder();
            aSQL = string.Empty;

            result = new COMResult();
            result.Description = "InsertVLA";
            result.State = EnResultState.Ok;

            sb.AppendLine("INSERT INTO rkn_vlas (id_vlas, id_iskn, opsub_id, typrav_kod, tel_id, podil_citatel, podil_jmenovat, sd, datum_vzniku, datum_zaniku, pk, rizeni_id_vzni, rizeni_id_zani, datum_vzniku2" +
                          ", rizeni_id_vzni2, par_id, bud_id, jed_id, ps_id) VALUES(");
            sb.Append(aVLA.IdVlas);
            sb.Append(",");
            // IdIskn is unquoted here. IdOpsub and RightTypeCode are quoted, since they refer to
            // text keys.
            sb.Append(aVLA.IdIskn);
            sb.Append(",'");
            sb.Append(aVLA.IdOpsub);
            sb.Append("','");
            sb.Append(aVLA.RightTypeCode);
            sb.Append("',");
            sb.Append(aVLA.IdTel);
            sb.Append(",");
            // The share goes in as two unquoted integers; e.g. a half share is written as 1,2 for
            // podil_citatel and podil_jmenovat.
            sb.Append(aVLA.PodilCitatel);
            sb.Append(",");
            sb.Append(aVLA.PodilJmenovatel);
            sb.Append(",");
            sb.Append(aVLA.Sd);
            sb.Append(",'");
            sb.Append(aVLA.DatumVzniku);
            sb.Append("','");
            sb.Append(aVLA.DatumZaniku);
            sb.Append("',");
            sb.Append(aVLA.Pk);
            sb.Append(",");
            sb.Append(aVLA.IdRizeniVzniku);
            sb.Append(",");
            sb.Append(aVLA.IdRizeniZaniku);
            sb.Append(",'");
            // CreationDate2 fills datum_vzniku2 as quoted text, followed by the second procedure
            // id.
            sb.Append(aVLA.CreationDate2);
            sb.Append("',");
            sb.Append(aVLA.IdRizeniVzniku2);
            sb.Append(",");
            // The parcel, building, unit and sheet references close the list unquoted, in the
            // order par_id, bud_id, jed_id, ps_id.
            sb.Append(aVLA.IdPar);
            sb.Append(",");
            sb.Append(aVLA.IdBud);
            sb.Append(",");
            sb.Append(aVLA.IdJed);
            sb.Append(",");
            sb.Append(aVLA.IdPs);
            sb.AppendLine(")");

            sql = sb.ToString();

            sql = sql.Trim();

            if (aUlozitJednotlive)
            {
                if (!string.IsNullOrEmpty(sql))
                    VykonejPrikaz(sql);
            }
            else
                aSQL = sql;

            // Ok is returned in both modes; in immediate mode any database failure has already
            // been thrown by VykonejPrikaz.
            return result;
        }
    }
}
