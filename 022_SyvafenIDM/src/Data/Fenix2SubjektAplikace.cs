/*
 * Manages which users and groups are assigned to an application, and which of them are its
 * administrators. Fenix2SubjektAplikace holds one such assignment: it is filled from a query row
 * or by its own admin query, and it can add or remove itself through the Fenix2UsrZazUloz,
 * Fenix2UsrAsocCommon and Fenix2UsrAplOpravs records. Adding writes an assignment row whose id_zaz
 * equals id_zaz_smaz. Removing moves id_zaz_smaz to a new sequence number. The list queries in
 * Fenix2SubjektAplikaceData treat a row as active only while id_zaz=id_zaz_smaz, so a removed
 * subject drops out of the assigned lists and shows up in the unassigned list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data {
    /// <summary>
    /// One subject (user or group) in relation to one application, carrying the ids, display name,
    /// admin flag and the result of the last add or remove in AkceOk.
    /// </summary>
    public class Fenix2SubjektAplikace {
        private int _idAplikace;
        private int _idFenix;
        private int _idSubjekt;
        private string _nazev;
        private bool _jeOsoba;
        private bool _jeAdmin;
        private string _poznamka;
        /// <summary>
        /// Result flag of the last add or remove: it is reset to false at the start of each and set
        /// to true only after every step has saved.
        /// </summary>
        private bool _akceOk;
        private bool _prvotniNaplneni = false;
        private string _nazevTypuSubjektu = string.Empty;
        private string _nazevAplikace = string.Empty;

        public int Id { 
            get { return _idSubjekt; }
            set { _idSubjekt = value; }
        }

        public int IdAplikace {
            get { return _idAplikace; }
            set { _idAplikace = value; }
        }

        public int IdFenix {
            get { return _idFenix; }
            set { _idFenix = value; }
        }

        public bool JeAdmin {
            get { return _jeAdmin; }
            set { _jeAdmin = value; }
        }

        public bool JeOsoba {
            get { return _jeOsoba; }
            set { _jeOsoba = value; }
        }

        /// <summary>
        /// Maps _jeOsoba to the display text: true gives "Uživatel", false gives "Skupina".
        /// NazevTypuSubjektu below returns the same values.
        /// </summary>
        public string TypSubjektu {
            get {
                if (_jeOsoba == true) {
                    return "Uživatel";
                } else {
                    return "Skupina";
                }
            }
        }

        public string Nazev {
            get { return _nazev; }
            set { _nazev = value; }
        }

        public string Poznamka {
            get { return _poznamka; }
            set { _poznamka = value; }
        }

        public string NazevAplikace {
            get { return _nazevAplikace; }
            set { _nazevAplikace = value; }
        }

        public bool AkceOk {
            get { return _akceOk; }
            set { _akceOk = value; }
        }

        public string NazevTypuSubjektu {
            get {
                if (_jeOsoba) {
                    return "Uživatel";
                } else {
                    return "Skupina";
                }
            }
        }

        /// <summary>
        /// Starts with the Defaults.DefaultInt sentinel as subject id, which the add and remove
        /// methods reject, so Id must be set before either is called.
        /// </summary>
        public Fenix2SubjektAplikace() {
            _idSubjekt = Defaults.DefaultInt;
            _akceOk = true;
        }

        /// <summary>
        /// Builds the object from a row of one of the list queries; the row must contain the
        /// columns id, nazev, jeOsoba, jeAdmin and poznamka.
        /// </summary>
        public Fenix2SubjektAplikace(DataRow dr, int idFenix, int idAplikace) {
            FillObject(dr, idFenix, idAplikace);
        }

        /// <summary>
        /// Loads the first administrator of the application. If the query returns no rows, every
        /// field keeps its type default: the subject id is 0 and the application id is 0, so both
        /// action methods would throw on this object.
        /// </summary>
        public Fenix2SubjektAplikace(int idFenix, int idAplikace) {
            try {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL); 
                OleDbCommand cmd = dc.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // OLE DB binds parameters by position, not by name, so the same id is added twice,
                // once for each ? in the two halves of the UNION, in that order.
                cmd.Parameters.Add("@idAplikace1", OleDbType.Integer).Value = idAplikace;
                cmd.Parameters.Add("@idAplikace2", OleDbType.Integer).Value = idAplikace;
                // The first branch returns users (jeOsoba 1) and the second returns groups
                // (jeOsoba 0). Both keep only active assignment rows (id_zaz=id_zaz_smaz) that are
                // flagged is_admin=1.
                cmd.CommandText = "SELECT uao1.id_opravs, c.id_uziv as id, c.prijmeni + ' ' + c.jmeno as nazev, uc1.pozn as poznamka, 1 as jeOsoba, uao1.is_admin as jeAdmin " +
                                  " FROM usr_apl_opravs uao1, usr_common uc1, usr_oprav_subj uos1, usr_uziv c " +
                                  " WHERE uc1.id=uos1.id_oprav_subj and uos1.id_oprav_subj=c.id_uziv and c.id_uziv=uao1.id_opravs " +
                                  " AND (uao1.id_zaz=uao1.id_zaz_smaz AND uao1.is_admin=1 AND uao1.id_apl=?) " +
                                  " UNION " +
                                  " SELECT uao2.id_opravs, c.id_skup as id, nazev ,uc2.pozn as poznamka, 0 as jeOsoba, uao2.is_admin as jeAdmin " +
                                  " FROM usr_apl_opravs uao2, usr_common uc2, usr_oprav_subj uos2, usr_skupina c " +
                                  " WHERE uc2.id=uos2.id_oprav_subj and uos2.id_oprav_subj=c.id_skup and uc2.id=uao2.id_opravs " +
                                  " AND (uao2.id_zaz=uao2.id_zaz_smaz AND uao2.is_admin=1 AND uao2.id_apl=?)";
                DataTable dt = dc.GetData(cmd);
                
                // Only row 0 is used; any further administrators returned by the query are
                // ignored.
                if (dt.Rows.Count > 0) {
                    _idFenix = idFenix;
                    _idAplikace = idAplikace;
                    // GetValueOrDefault turns a null id into 0.
                    _idSubjekt = DAKonverze.ToInt32(dt.Rows[0]["id"]).GetValueOrDefault();
                    _nazev = DAKonverze.ToString(dt.Rows[0]["nazev"]);
                    _jeOsoba = (bool)DAKonverze.ToBoolean(dt.Rows[0]["jeOsoba"]);
                    _jeAdmin = (bool)DAKonverze.ToBoolean(dt.Rows[0]["jeAdmin"]); ;
                    _poznamka = DAKonverze.ToString(dt.Rows[0]["poznamka"]);
                    _prvotniNaplneni = true;
                }
            } catch (Exception ex) {
                // Any failure, including a missing column, reaches the caller wrapped in this
                // DataException.
                throw new DataException("Chyba při výběru dat z tabulky subjektů", ex);
            }
        }

        /// <summary>
        /// Copies one row into the fields, taking the two ids from the caller rather than from the
        /// row. It leaves _akceOk untouched, so objects built from rows start with it false.
        /// </summary>
        private void FillObject(DataRow dR, int idFenix, int idAplikace) {
            _idFenix = idFenix;
            _idAplikace = idAplikace;
            _idSubjekt = DAKonverze.ToInt32(dR["id"]).GetValueOrDefault();
            _nazev = DAKonverze.ToString(dR["nazev"]);
            _jeOsoba = (bool)DAKonverze.ToBoolean(dR["jeOsoba"]);
            _jeAdmin = (bool)DAKonverze.ToBoolean(dR["jeAdmin"]); ;
            _poznamka = DAKonverze.ToString(dR["poznamka"]);
            _prvotniNaplneni = true;
        }

        /// <summary>
        /// Assigns the subject to the application in three saves, and each save runs only if the
        /// previous one reported success. First a Fenix2UsrZazUloz record supplies the sequence
        /// number scz. Then a Fenix2UsrAsocCommon record supplies the id. Then a new
        /// Fenix2UsrAplOpravs row is written that uses both. An audit entry follows, and AkceOk
        /// becomes true only after all of this.
        /// </summary>
        public void SubjektPridatKAplikaci() {
            _akceOk = false;

            // Guard checks run before anything is written, so a rejected call leaves the database
            // unchanged and AkceOk false.
            if (!Instance.ActiveSession.JeOpravnenProFunkci(402)) {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }
            if (_idAplikace == 0) {
                throw new DataException("Identifikátor aplikace má chybnou hodnotu. Subjekt nelze přiřadit k aplikaci.");
            }
            // Both the sentinel from the parameterless constructor and 0 (an empty lookup) count
            // as "no subject".
            if (_idSubjekt == Defaults.DefaultInt || _idSubjekt == 0) { 
                throw new DataException("Idenitifikátor subjektu aplikace není nastaven. Subjekt nelze přiřadit k aplikaci.");
            }

            Fenix2UsrZazUloz uZaz = new Fenix2UsrZazUloz();
            // This save must come first, because its scz becomes both id_zaz and id_zaz_smaz of
            // the new assignment.
            uZaz.Ulozit();
            int scz = 0;
            if (uZaz.akceOk) {
                scz = uZaz.scz;

                Fenix2UsrAsocCommon uAsocCommon = new Fenix2UsrAsocCommon();
                // Its generated id becomes idAplSubj of the assignment, so it has to be saved
                // before the assignment is built.
                uAsocCommon.Ulozit();
                if (uAsocCommon.akceOk) {
                    Fenix2UsrAplOpravs usrAplOpravs = new Fenix2UsrAplOpravs();
                    usrAplOpravs.idAplSubj = uAsocCommon.id;
                    usrAplOpravs.idApl = _idAplikace;
                    usrAplOpravs.idOpravs = _idSubjekt;
                    // Setting id_zaz and id_zaz_smaz to the same scz makes the new row match the
                    // id_zaz=id_zaz_smaz filter that every list query here applies.
                    usrAplOpravs.idZaz = scz;
                    usrAplOpravs.idZazSmaz = scz;
                    // Converts the admin flag to the 1 or 0 stored in is_admin; only rows with 1
                    // appear in SeznamAdministratoruAplikace.
                    usrAplOpravs.isAdmin = (_jeAdmin == true) ? 1 : 0;
                    usrAplOpravs.UlozitNovy();

                    if (usrAplOpravs.AkceOk) {
                        // The audit class and the Czech grammatical ending depend on whether the
                        // subject is a user or a group.
                        if (_jeOsoba == true) {
                            string popis = "přidán k aplikaci " + _nazevAplikace;
                            // Keeps the audit text to at most 100 characters. For example, the
                            // 18-character prefix plus a 90-character application name gives 108
                            // characters, and only the first 100 are kept.
                            string information = popis.Length > 100 ? popis.Substring(0, 100) : popis;
                            AuditLog al = new AuditLog(_idSubjekt, enTrida.IdmAdminAplikaceUzivatelPridanOk, "Administrátor aplikace", "", information);
                            al.Ulozit();
                        } else {
                            string popis = "přidána k aplikaci " + _nazevAplikace;
                            string information = popis.Length > 100 ? popis.Substring(0, 100) : popis;
                            AuditLog al = new AuditLog(_idSubjekt, enTrida.IdmAdminAplikaceSkupinaPridanaOk, "Administrátor aplikace", "", information);
                            al.Ulozit();
                        }

                        // Reached only when all three saves succeeded; a failure at any step
                        // leaves AkceOk false and the earlier records saved.
                        _akceOk = true;
                    }
                }
            }
        }

        /// <summary>
        /// Ends an assignment without deleting it. The existing Fenix2UsrAplOpravs row for this
        /// application and subject is loaded, a new Fenix2UsrAsocCommon revision and a new
        /// Fenix2UsrZazUloz record are saved, and the assignment's id_zaz_smaz is then pointed at
        /// the new sequence number. Once that differs from id_zaz, the row stops matching the
        /// active-row filter.
        /// </summary>
        public void SubjektOdebratZAplikace() {
            _akceOk = false;
            bool auditEvent = false;

            if (!Instance.ActiveSession.JeOpravnenProFunkci(402)) {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }
            if (_idAplikace == 0) {
                throw new DataException("Identifikátor aplikace má chybnou hodnotu. Subjekt nelze odebrat z aplikace.");
            }
            if (_idSubjekt == Defaults.DefaultInt || _idSubjekt == 0) {
                throw new DataException("Objekt subjektu aplikace není nastaven. Subjekt nelze odebrat z aplikace.");
            }

            int scz = 0;
            // The assignment is looked up by application and subject, and its idAplSubj then leads
            // to the matching common record.
            Fenix2UsrAplOpravs usrAplOpravs = new Fenix2UsrAplOpravs(_idAplikace, _idSubjekt);
            Fenix2UsrAsocCommon uAsocCommon = new Fenix2UsrAsocCommon(usrAplOpravs.idAplSubj);

            // The new revision is numbered one above the current maximum scz; for example, a
            // maximum of 41 gives 42. It is marked with izm 3 and a fresh unique id.
            scz = uAsocCommon.ZiskatMaximalniHodnotuScz();
            uAsocCommon.izm = 3;
            uAsocCommon.scz = scz + 1;
            uAsocCommon.uidUnik = Guid.NewGuid();
            uAsocCommon.Ulozit();

            if (uAsocCommon.akceOk) {
                Fenix2UsrZazUloz uZaz = new Fenix2UsrZazUloz();
                uZaz.datum = DateTime.Now;
                uZaz.uziv = Guid.Empty;
                uZaz.uidUnik = Guid.Empty;
                uZaz.uidLokal = Guid.Empty;
                // This record gets its own number from its own maximum, and scz is overwritten
                // with it. The assignment is therefore updated with this value, not with the one
                // saved into uAsocCommon.
                scz = uZaz.ZiskatMaximalniHodnotuScz() + 1;
                uZaz.scz = scz;
                uZaz.izm = 3;
                uZaz.Ulozit();

                if (uZaz.akceOk) {
                    // The assignment row is updated in place with Ulozit, unlike the add path,
                    // which inserts with UlozitNovy.
                    usrAplOpravs.idZazSmaz = scz;
                    usrAplOpravs.Ulozit();

                    if (usrAplOpravs.AkceOk) {
                        if (_jeOsoba == true) {
                            string popis = "odebrán z aplikace " + _nazevAplikace;
                            string information = popis.Length > 100 ? popis.Substring(0, 100) : popis;
                            AuditLog al = new AuditLog(_idSubjekt, enTrida.IdmAdminAplikaceUzivatelPridanOk, "Administrátor aplikace", "", information);
                            al.Ulozit();
                        } else {
                            string popis = "odebrána z aplikace " + _nazevAplikace;
                            string information = popis.Length > 100 ? popis.Substring(0, 100) : popis;
                            AuditLog al = new AuditLog(_idSubjekt, enTrida.IdmAdminAplikaceSkupinaPridanaOk, "Administrátor aplikace", "", information);
                            al.Ulozit();
                        }

                        _akceOk = auditEvent = true;
                    }
                }
            }
        }
    }

    /// <summary>
    /// Read-only queries that return application-subject lists. Each one closes its connection in
    /// finally and wraps any failure in a DataException.
    /// </summary>
    public class Fenix2SubjektAplikaceData : BaseDataObject {
        /// <summary>
        /// Lists the users and groups that are active administrators of the application: stav_hist
        /// is 3, the assignment row is active, and is_admin is 1. The list is empty when nothing
        /// matches or the table is null.
        /// </summary>
        public static List<Fenix2SubjektAplikace> SeznamAdministratoruAplikace(int idFenix, int idAplikace, int[] seznamIdUzivatelu = null) {
            string sql = "";
            List<Fenix2SubjektAplikace> Seznam = new List<Fenix2SubjektAplikace>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            // One positional parameter for each ? in the two UNION branches, added in the order
            // the markers appear.
            cmd.Parameters.Add("@idAplikace1", OleDbType.Integer).Value = idAplikace;
            cmd.Parameters.Add("@idAplikace2", OleDbType.Integer).Value = idAplikace;
            // There is no ORDER BY, so the order of the returned rows is left to the database.
            // UNION also drops rows that are identical in every column.
            sql = "SELECT uao1.id_opravs, c.id_uziv as id, c.prijmeni + ' ' + c.jmeno as nazev, uc1.pozn as poznamka, 1 as jeOsoba, uao1.is_admin as jeAdmin " +
                          " FROM usr_apl_opravs uao1, usr_common uc1, usr_oprav_subj uos1, usr_uziv c " +
                          " WHERE uc1.stav_hist = 3 AND uc1.id=uos1.id_oprav_subj and uos1.id_oprav_subj=c.id_uziv and c.id_uziv = uao1.id_opravs " +
                          " AND (uao1.id_zaz=uao1.id_zaz_smaz AND uao1.is_admin=1 AND uao1.id_apl=?) " +
                          " UNION " +
                          " SELECT uao2.id_opravs, c.id_skup as id, nazev ,uc2.pozn as poznamka, 0 as jeOsoba, uao2.is_admin as jeAdmin " +
                          " FROM usr_apl_opravs uao2, usr_common uc2, usr_oprav_subj uos2, usr_skupina c " +
                          " WHERE uc2.stav_hist = 3 AND uc2.id=uos2.id_oprav_subj and uos2.id_oprav_subj=c.id_skup and uc2.id = uao2.id_opravs " +
                          " AND (uao2.id_zaz=uao2.id_zaz_smaz AND uao2.is_admin=1 AND uao2.id_apl=?)";
            
            cmd.CommandText = sql;

            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) {
                        Seznam.Add(new Fenix2SubjektAplikace(dR, idFenix, idAplikace));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu subjektů přiřazených k aplikaci ", ex);
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Same query as SeznamAdministratoruAplikace but without the is_admin filter, so it
        /// returns every actively assigned subject, with jeAdmin carrying each row's flag.
        /// </summary>
        public static List<Fenix2SubjektAplikace> SeznamSubjektuAplikace(int idFenix, int idAplikace, int[] seznamIdUzivatelu = null) {
            string sql = "";
            List<Fenix2SubjektAplikace> Seznam = new List<Fenix2SubjektAplikace>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idAplikace1", OleDbType.Integer).Value = idAplikace;
            cmd.Parameters.Add("@idAplikace2", OleDbType.Integer).Value = idAplikace;
            sql = "SELECT uao1.id_opravs, c.id_uziv as id, c.prijmeni + ' ' + c.jmeno as nazev, uc1.pozn as poznamka, 1 as jeOsoba, uao1.is_admin as jeAdmin " +
                          " FROM usr_apl_opravs uao1, usr_common uc1, usr_oprav_subj uos1, usr_uziv c " +
                          " WHERE uc1.stav_hist = 3 AND uc1.id=uos1.id_oprav_subj and uos1.id_oprav_subj=c.id_uziv and c.id_uziv = uao1.id_opravs " +
                          " AND (uao1.id_zaz=uao1.id_zaz_smaz AND uao1.id_apl=?) " +
                          " UNION " +
                          " SELECT uao2.id_opravs, c.id_skup as id, nazev ,uc2.pozn as poznamka, 0 as jeOsoba, uao2.is_admin as jeAdmin " +
                          " FROM usr_apl_opravs uao2, usr_common uc2, usr_oprav_subj uos2, usr_skupina c " +
                          " WHERE uc2.stav_hist = 3 AND uc2.id=uos2.id_oprav_subj and uos2.id_oprav_subj=c.id_skup and uc2.id = uao2.id_opravs " +
                          " AND (uao2.id_zaz=uao2.id_zaz_smaz AND uao2.id_apl=?)";

            cmd.CommandText = sql;

            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) { 
                        Seznam.Add(new Fenix2SubjektAplikace(dR, idFenix, idAplikace));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu subjektů přiřazených k aplikaci ", ex);
            } finally {
                dc.CloseDatabase();
            }
        }

        /// <summary>
        /// Lists the users and groups with stav_hist 3 that have no active assignment to the
        /// application, using NOT IN on the active usr_apl_opravs rows. jeAdmin is always 0 in
        /// these rows.
        /// </summary>
        public static List<Fenix2SubjektAplikace> SeznamSubjektuBezPristupuKAplikaci(int idFenix, int idAplikace, int[] seznamIdUzivatelu = null) {
            string sql = "";
            List<Fenix2SubjektAplikace> Seznam = new List<Fenix2SubjektAplikace>();
            DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDataSQL);
            OleDbCommand cmd = dc.GetNewCommand();

            cmd.CommandType = CommandType.Text;
            cmd.Parameters.Add("@idAplikace1", OleDbType.Integer).Value = idAplikace;
            cmd.Parameters.Add("@idAplikace2", OleDbType.Integer).Value = idAplikace;
            sql = "SELECT c.id_uziv as id, c.prijmeni + ' ' + c.jmeno as nazev, uc1.pozn as poznamka, 1 as jeOsoba, 0 as jeAdmin " +
                          " FROM usr_common uc1, usr_uziv c " +
                          " WHERE uc1.stav_hist = 3 AND uc1.id = c.id_uziv AND uc1.id NOT IN " +
                          "  (" +
                          "    SELECT id_opravs FROM usr_apl_opravs uao1 " +
                          "   WHERE uao1.id_zaz=uao1.id_zaz_smaz AND uao1.id_apl=? ) " +
                          " UNION " +
                          " SELECT c.id_skup as id, nazev ,uc2.pozn as poznamka, 0 as jeOsoba, 0 as jeAdmin " +
                          " FROM usr_common uc2, usr_skupina c  " +
                          " WHERE uc2.stav_hist = 3 AND uc2.id = c.id_skup AND uc2.id NOT IN " +
                          "  (" +
                          "  SELECT id_opravs FROM usr_apl_opravs uao1" +
                          "  WHERE uao1.id_zaz=uao1.id_zaz_smaz AND uao1.id_apl=? ) ORDER BY jeOsoba DESC, nazev";

            cmd.CommandText = sql;

            try {
                DataTable dT = dc.GetData(cmd);
                if (dT != null) {
                    foreach (DataRow dR in dT.Rows) {
                        Seznam.Add(new Fenix2SubjektAplikace(dR, idFenix, idAplikace));
                    }
                }
                return Seznam;
            } catch (Exception ex) {
                throw new DataException("Chyba při načítání seznamu subjektů bez přístupu k aplikaci ", ex);
            } finally {
                dc.CloseDatabase();
            }
        }
    }
}
