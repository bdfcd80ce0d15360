/*
 * Static queries over the user tables of the IDM database. They list users, a user's groups, a
 * user's applications, and look up users by login. Each method builds an OleDbCommand with
 * positional ? parameters and runs it through DataConnector. Each method also closes the
 * connection in a finally block. Optional id or login arrays turn into NOT IN exclusions with one
 * ? per element, so the number of markers always matches the number of parameters added.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data {
    /// <summary>
    /// The instance properties only hold values; every query is static and returns new
    /// FenixIIUzivatel, FenixIISkupina or Fenix2Aplikace objects.
    /// </summary>
    public class FenixIIUzivatelData : BaseDataObject {
        private bool _prvotniNaplneni = false;
        /// <summary>
        /// Starts at the Defaults.DefaultInt sentinel and can be set only from within the assembly,
        /// since IdUzivatel has no setter.
        /// </summary>
        internal int _IdUzivatel = Defaults.DefaultInt;

        private string _prijmeni;
        private string _jmeno;
        private string _poznamka;

        public int IdUzivatel {
            get {
                return _IdUzivatel;
            }
        }

        public string Prijmeni {
            get { return _prijmeni; }
            set { _prijmeni = value; }
        }

        public string Jmeno {
            get { return _jmeno; }
            set { _jmeno = value; }
        }

        public string Poznamka {
            get { return _poznamka; }
            set { _poznamka = value; }
        }

        public FenixIIUzivatelData() { }

        /// <summary>
        /// Returns users with stav_hist 3 whose login is not in seznamLoginu, ordered by surname. A
        /// null or empty array adds no exclusion, so all such users are returned.
        /// </summary>
        public static List<FenixIIUzivatel> SeznamUzivateluOmezeniLoginy(string[] seznamLoginu) {
            List<FenixIIUzivatel> Seznam = new List<FenixIIUzivatel>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            string wLoginu = string.Empty;
            if (seznamLoginu != null && seznamLoginu.Length > 0) {
                string[] znacky = new string[seznamLoginu.Length];
                for (int i = 0; i < seznamLoginu.Length; i++) {
                    znacky[i] = "?";
                    // A null login is bound as an empty string, so it keeps its ? slot instead of
                    // shifting the positional parameters.
                    cmd.Parameters.Add("@login" + i.ToString(), OleDbType.VarChar).Value = seznamLoginu[i] ?? string.Empty;
                }
                string logins = string.Join(",", znacky);
                // For example, three logins give " AND NOT(login IN (?,?,?))", matching the three
                // parameters added above.
                wLoginu = " AND NOT(login IN (" + logins + "))";
            }
            cmd.CommandType = CommandType.Text;
            string fromTab = "SELECT id_uziv, prijmeni, jmeno, stav_hist, pozn" +
                             " , login, heslo, domena, ad_autent, login_idm, heslo_idm, autologon, disabled, uid" +
                             " FROM usr_common a, usr_oprav_subj b, usr_uziv c " + 
                             " WHERE a.id=b.id_oprav_subj and b.id_oprav_subj=c.id_uziv";
            string where = " AND a.stav_hist = 3";
            string order = " ORDER BY prijmeni";
            cmd.CommandText = fromTab + where + wLoginu + order;

            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) {
                        // Passes false as the second argument, where SeznamUzivatelu passes its
                        // nacistSkupinyUzivatele flag.
                        Seznam.Add(new FenixIIUzivatel(dR, false));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu uživatelů Fenix .NET pro import", ex);
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Returns users ordered by surname and optionally excludes the ids in seznamIdUzivatelu.
        /// The same NOT IN pattern as the login version is used, with integer parameters.
        /// </summary>
        public static List<FenixIIUzivatel> SeznamUzivatelu(bool zobrazitNeplatneZaznamy = false, int[] seznamIdUzivatelu = null, bool nacistSkupinyUzivatele = true) {
            List<FenixIIUzivatel> Seznam = new List<FenixIIUzivatel>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            string wUzivatelu = string.Empty;
            if (seznamIdUzivatelu != null && seznamIdUzivatelu.Length > 0){ 
                string[] znacky = new string[seznamIdUzivatelu.Length];
                for (int i = 0; i < seznamIdUzivatelu.Length; i++) {
                    znacky[i] = "?";
                    cmd.Parameters.Add("@IdUzivatel" + i.ToString(), OleDbType.Integer).Value = seznamIdUzivatelu[i];
                }
                wUzivatelu = " AND NOT(id_uziv IN (" + string.Join(",", znacky) + "))";
            }
            cmd.CommandType = CommandType.Text;
            string fromTab = "SELECT id_uziv, prijmeni, jmeno, stav_hist, pozn" +
                             " , login, heslo, domena, ad_autent, login_idm, heslo_idm, autologon, disabled, uid" +
                             " FROM usr_common a, usr_oprav_subj b, usr_uziv c " + 
                             " WHERE a.id=b.id_oprav_subj and b.id_oprav_subj=c.id_uziv";
            // With zobrazitNeplatneZaznamy set, rows with stav_hist 2 are included as well as
            // those with 3; otherwise only 3 is accepted.
            string where = (zobrazitNeplatneZaznamy) ? " AND (stav_hist = 2 OR stav_hist = 3)" : " AND a.stav_hist = 3";
            string order = " ORDER BY prijmeni";
            cmd.CommandText = fromTab + where + wUzivatelu + order;

            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) { 
                        Seznam.Add(new FenixIIUzivatel(dR, nacistSkupinyUzivatele));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu uživatelů Fenix .NET", ex);
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Returns the groups that the user is a member of, ordered by name. Membership comes from
        /// usr_skup_opravs rows that are active (id_zaz=id_zaz_smaz) and whose group has stav_hist
        /// 3 in usr_common.
        /// </summary>
        public static List<FenixIISkupina> SeznamSkupinUzivatele(int idUzivatel, bool zobrazitNeplatneZaznamy = false) {
            List<FenixIISkupina> Seznam = new List<FenixIISkupina>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = idUzivatel;
            // The trailing * adds every joined column after the three named ones, so the row
            // carries more than FenixIISkupina needs.
            string cmdTxt = "SELECT c.id_skup, c.nazev, a.pozn,* FROM usr_common a, usr_oprav_subj b, usr_skupina c " +
                            " WHERE a.id=b.id_oprav_subj and b.id_oprav_subj=c.id_skup " +
                            "and a.id IN ( SELECT a.id_skup FROM usr_skup_opravs a, usr_common b WHERE a.id_skup=b.id AND b.stav_hist=3 AND id_zaz=id_zaz_smaz AND a.id_oprav_subj=?) ORDER BY c.nazev";
            cmd.CommandText = cmdTxt;
            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) {
                        Seznam.Add(new FenixIISkupina(dR));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu skupin uživatele", ex);
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Returns the id_uziv of a user with stav_hist 3 whose login (or login_idm when proIdm is
        /// set) equals the trimmed value, or 0 when none is found. uzivatelLogin must not be null,
        /// because it is trimmed before the try block.
        /// </summary>
        public static int ExistujeLoginUzivateleFenix2(string uzivatelLogin, bool proIdm = false) {
            string strSQL = string.Empty;
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@login", OleDbType.VarChar).Value = uzivatelLogin.Trim();
            if (proIdm) {
                strSQL = @"SELECT id_uziv FROM usr_uziv, usr_common WHERE id = id_uziv AND stav_hist = 3 AND login_idm = ?";
            } else {
                strSQL = @"SELECT id_uziv FROM usr_uziv, usr_common WHERE id = id_uziv AND stav_hist = 3 AND login = ?";
            }
            try {
                cmd.CommandText = strSQL;
                // The query runs inside the try, so a failure here is wrapped in a DataException
                // and the connection is closed in this method.
                int? i = dc.GetScalar(cmd);
                if (i != null) {
                    return i.Value;
                }
                return 0;
            } catch (Exception ex) {
                if (proIdm) {
                    throw new DataException("Chyba při ověření duplicity loginu IDM uživatele", ex);
                } else {
                    throw new DataException("Chyba při ověření duplicity loginu uživatele", ex);
                }
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Returns the matching user row only when exactly one user with stav_hist 3 has the
        /// trimmed login (or login_idm). A null or empty login returns null without touching the
        /// database, and so do zero or several matches.
        /// </summary>
        public static DataRow HledatUzivatelePodleHodnotyLogin(string login, bool proIdm = false) {
            if (string.IsNullOrEmpty(login)) {
                return null;
            }

            string strSQL = string.Empty;
            DataRow dR = null;

            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@login", OleDbType.VarChar).Value = login.Trim();
            if (proIdm) {
                strSQL = @"SELECT * FROM usr_uziv, usr_common WHERE id = id_uziv AND stav_hist = 3 AND login_idm = ?";
            } else {
                strSQL = @"SELECT * FROM usr_uziv, usr_common WHERE id = id_uziv AND stav_hist = 3 AND login = ?";
            }
            try {
                cmd.CommandText = strSQL;
            } catch (Exception ex) {
                if (proIdm) {
                    throw new DataException("Chyba při hledání uživatele podle hodnoty loginu IDM", ex);
                } else {
                    throw new DataException("Chyba při hledání uživatele podle hodnoty loginu", ex);
                }
            }
            // Errors from GetData are not wrapped here; they reach the caller as thrown, but the
            // connection is still closed.
            try {
                DataTable dt = dc.GetData(cmd);
                if (dt.Rows.Count == 1) {
                    dR = dt.Rows[0];
                }
            } finally {
                dc.CloseDatabase();
            }
            return dR;
        }

        /// <summary>
        /// Returns the applications that the subject is actively assigned to within one Fenix
        /// instance: stav_hist of the application is 3 and the assignment row satisfies
        /// id_zaz=id_zaz_smaz. Results are ordered by application type name, and application ids in
        /// seznamIdAplikaci are excluded.
        /// </summary>
        public static List<Fenix2Aplikace> SeznamAplikaciUzivatele(int idFenix, int idSubjekt, int[] seznamIdAplikaci = null) {
            List<Fenix2Aplikace> Seznam = new List<Fenix2Aplikace>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            string wAplikace = string.Empty;
            cmd.CommandType = CommandType.Text;
            // These two parameters are added first because their ? markers come before the
            // exclusion markers in the final SQL text; adding them in a different order would bind
            // the values to the wrong columns.
            cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = idFenix;
            cmd.Parameters.Add("@idSubjekt", OleDbType.Integer).Value = idSubjekt;
            if (seznamIdAplikaci != null && seznamIdAplikaci.Length > 0) {
                string[] znacky = new string[seznamIdAplikaci.Length];
                for (int i = 0; i < seznamIdAplikaci.Length; i++) {
                    znacky[i] = "?";
                    cmd.Parameters.Add("@idAplikace" + i.ToString(), OleDbType.Integer).Value = seznamIdAplikaci[i];
                }
                wAplikace = " AND NOT(usr_aplikace.id_apl IN (" + string.Join(",", znacky) + "))";
            }
            string select = "SELECT usr_aplikace.*, jad_f2_aplikace.nazev as typ_nazev, jad_f2_aplikace.platnost_od as typ_platnost_od, jad_f2_aplikace.platnost_do as typ_platnost_do, stav_hist " +
                             " FROM usr_aplikace, jad_f2_aplikace, usr_apl_opravs, usr_common " +
                             " WHERE usr_apl_opravs.id_apl = usr_aplikace.id_apl " +
                             " AND jad_f2_aplikace.typ = usr_aplikace.typ AND id = usr_aplikace.id_apl AND stav_hist = 3 " +
                             " AND id_zaz = id_zaz_smaz " +
                             " AND id_fenix=? AND id_opravs=?";
            string order = " ORDER BY jad_f2_aplikace.nazev";
            cmd.CommandText = select + wAplikace + order;
            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) {
                        Seznam.Add(new Fenix2Aplikace(dR));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu aplikací uživatele", ex);
            } finally {
                dc.CloseDatabase();
            }
        }
   
    }
}
