/*
 * Represents one application record from idm_aplikace and provides queries for the users,
 * permissions and internal roles linked to it. A record can be loaded by id, by code plus AIS, or
 * from a row the caller already has. Property setters compare the old and new values. Once naplnit
 * has finished the first fill and set _prvotniNaplneni, each change adds an AuditLog entry to a
 * list that internal callers fetch through GetPendingAuditChanges. Null validity dates are
 * replaced with the server date or Defaults.DefaultDatetime, and several queries bind the current
 * server time to filter platnost_od and platnost_do. Database errors are wrapped in DataException
 * everywhere except the static DejSeznamAplikaci.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using Syvafen.IDM.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    public class Aplikace
    {
        /// <summary>
        /// Defaults.DefaultInt means no row was loaded; Exists and
        /// DejSeznamUzivateluPodleInternichRoli test for it. Because the field is internal, other
        /// types in the assembly can read or set it without going through the property.
        /// </summary>
        internal int _idAplikace = Defaults.DefaultInt;
        public int IdAplikace
        {
            get { return _idAplikace; }
            // Unlike the other setters, this one records no audit entry.
            set { _idAplikace = value; }
        }

        private string _nazev;
        public string NazevAplikace
        {
            get { return _nazev; }
            set
            {
                // The equality check keeps unchanged assignments, including those naplnit makes on
                // a reload, out of the audit list. The same pattern repeats in the setters below.
                if (_nazev != value)
                {
                    // Before the first fill completes this flag is false, so values assigned while
                    // a row is being loaded are not logged as changes.
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailAppNazev, _nazev, value));
                    }

                    _nazev = value;
                }
            }
        }

        private string _kod;
        public string KodAplikace
        {
            get { return _kod; }
            set
            {
                if (_kod != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailAppKod, Convert.ToString(_kod), Convert.ToString(value)));
                    }

                    _kod = value;
                }
            }
        }

        private string _charakteristika;
        public string Charakteristika
        {
            get { return _charakteristika; }
            set
            {
                if (_charakteristika != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailAppCharakteristika, _charakteristika, value));
                    }

                    _charakteristika = value;
                }
            }
        }

        private int _idAis;
        public int IdAis
        {
            get { return _idAis; }
            set
            {
                if (_idAis != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.AgendovyIS, Convert.ToString(_idAis), Convert.ToString(value)));
                    }

                    _idAis = value;
                }
            }
        }

        private Ais _ais;
        public Ais Ais
        {
            get
            {
                // The Ais is loaded lazily and rebuilt whenever IdAis has changed since the cached
                // object was created. For example, if it was cached for id 3 and IdAis is then set
                // to 5, the next read creates new Ais(5).
                if (_ais == null)
                {
                    _ais = new Ais(IdAis);
                }

                if (_ais.IdAis != IdAis)
                {
                    _ais = new Ais(IdAis);
                }

                return _ais;
            }
        }

        private DateTime? _platnostOd;
        public DateTime? PlatnostOd
        {
            get
            {
                return _platnostOd;
            }
            set
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                // A null value is replaced with the server date before the comparison. The field
                // therefore never becomes null through this setter, and the audit entry records
                // the substituted date.
                DateTime? platnostOdVSql = value ?? dataConnector.getServerDate();

                if (_platnostOd != platnostOdVSql)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), platnostOdVSql.ToString()));
                    }

                    _platnostOd = platnostOdVSql;
                }
            }
        }

        private DateTime? _platnostDo;
        public DateTime? PlatnostDo
        {
            get
            {
                return _platnostDo;
            }
            set
            {
                // A null end date is replaced with Defaults.DefaultDatetime before both the
                // comparison and the store.
                DateTime? platnostDoVSql = value ?? Defaults.DefaultDatetime;

                if (_platnostDo != platnostDoVSql)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), platnostDoVSql.ToString()));
                    }

                    _platnostDo = platnostDoVSql;
                }
            }
        }

        private string _duvodOd;
        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailDuvodOd, _duvodOd, value));
                    }

                    _duvodOd = value;
                }
            }
        }

        private string _duvodDo;
        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.enAplikace, Resources.DetailDuvodDo, _duvodDo, value));
                    }

                    _duvodDo = value;
                }
            }
        }

        public bool JeAktualnePlatny
        {
            get
            {
                // Both bounds are inclusive. If either date is null, the lifted nullable
                // comparison yields false, so the getter returns false.
                DateTime aktualniDatum = DataConnector.GetInstance().getServerDate();
                if (PlatnostOd <= aktualniDatum)
                {
                    if (PlatnostDo >= aktualniDatum)
                    {
                        return true;
                    }
                }
                return false;
            }
        }

        public bool Exists()
        {
            return _idAplikace != Defaults.DefaultInt;
        }

        /// <summary>
        /// Set to true only at the end of naplnit. It switches the property setters from plain
        /// assignment to audited assignment.
        /// </summary>
        private bool _prvotniNaplneni = false;
        private List<AuditLog> _auditChanges = new List<AuditLog>();
        /// <summary>
        /// Returns the live list rather than a copy. Entries added later by the setters appear in
        /// it, and anything the caller removes is gone from the object as well.
        /// </summary>
        internal List<AuditLog> GetPendingAuditChanges()
        {
            return _auditChanges;
        }

        #region Konstruktory

        /// <summary>
        /// Konstruktor načte příslušnou Aplikace z db podle přijatého id
        /// </summary>
        /// <param name="id">ID aplikace, jejíž detail je třeba načíst z db</param>
        public Aplikace(int id)
        {
            // A missing id leaves the object unfilled, with _idAplikace still at the default and
            // auditing off. More than one matching row is handled the same way.
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = id;
                dbCommand.CommandText = "SELECT * from idm_aplikace WHERE id_aplikace=?";

                DataTable data = dataConnector.GetData(dbCommand);
                if (data.Rows.Count == 1)
                {
                    naplnit(data.Rows[0]);
                    // Repeats the id that naplnit has just set from the row.
                    _idAplikace = id;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky agendových aplikací", ex);
            }
        }

        public Aplikace()
        {
        }

        public Aplikace(DataRow row)
        {
            // Fills the object from a row the caller already has, as DejSeznamAplikaci does, and
            // turns auditing on. The row must carry every column that naplnit reads.
            naplnit(row);
        }

        #endregion

        /// <summary>
        /// Zjistí, kteří Uzivatele jsou přiřazení aplikaci
        /// </summary>
        /// <returns>List Uzivatelu</returns>
        public List<Uzivatel> DejPristupujiciUzivatelePodleInternichRoli(int idAplikace, bool activeRole, bool activeAccess)
        {
            List<Uzivatel> uzivatele = new List<Uzivatel>();
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                // The application comes from the idAplikace argument, not from this instance's own
                // id.
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;

                // The joins walk from idm_interni_role through idm_ors_okruh_pusobnosti,
                // idm_ors_povereni_pusobnosti and idm_ors_uvazek to idm_zamestnanec. The SELECT
                // has no DISTINCT, so an employee reached through several rows appears once per
                // row.
                string sql = "SELECT Z.id_zamestnanec, R.id_interni_role, OP.popis AS interni_role " +
                                       "FROM idm_interni_role R " +
                                       "INNER JOIN idm_aplikace A ON A.id_aplikace = R.id_aplikace " +
                                       "INNER JOIN idm_ors_okruh_pusobnosti OP ON OP.id_okruh_pusobnosti = R.id_okruh_pusobnosti " +
                                       "INNER JOIN idm_ors_povereni_pusobnosti PP ON PP.id_okruh_pusobnosti = OP.id_okruh_pusobnosti " +
                                       "INNER JOIN idm_ors_uvazek U ON U.id_funkce = PP.id_funkce " +
                                       "INNER JOIN idm_zamestnanec Z ON Z.id_zamestnanec = U.id_zamestnanec " +
                                       "WHERE A.id_aplikace = ? ";

                // Parameters bind by position, so each date pair is appended right after the
                // earlier ones, in the same order as the ? marks added to the SQL. The names play
                // no part in binding, including the repeated @platnostOd1 and @platnostDo1 when
                // both flags are set. With both flags true, the command has 1 + 2 + 12 = 15
                // placeholders and 15 parameters.
                if (activeRole)
                {
                    DateTime aktualniDatum1 = dataConnector.getServerDateTime();
                    dbCommand.Parameters.Add("@platnostOd1", OleDbType.Date).Value = aktualniDatum1;
                    dbCommand.Parameters.Add("@platnostDo1", OleDbType.Date).Value = aktualniDatum1;
                    sql += "AND  (R.platnost_od <=?) AND (R.platnost_do >=?) ";
                }

                // activeAccess repeats the internal role date check and adds the same inclusive
                // window for the A, OP, PP, U and Z rows, all compared with one server time.
                if (activeAccess)
                {
                    DateTime aktualniDatum2 = dataConnector.getServerDateTime();
                    dbCommand.Parameters.Add("@platnostOd1", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo1", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostOd2", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo2", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostOd3", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo3", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostOd4", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo4", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostOd5", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo5", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostOd6", OleDbType.Date).Value = aktualniDatum2;
                    dbCommand.Parameters.Add("@platnostDo6", OleDbType.Date).Value = aktualniDatum2;
                    sql += "AND  (R.platnost_od <=?) AND (R.platnost_do >=?) AND  (A.platnost_od <=?) AND (A.platnost_do >=?) AND  (OP.platnost_od <=?) AND (OP.platnost_do >=?) AND  (PP.platnost_od <=?) AND (PP.platnost_do >=?) AND  (U.platnost_od <=?) AND (U.platnost_do >=?) AND  (Z.platnost_od <=?) AND (Z.platnost_do >=?) ";
                }

                dbCommand.CommandText = sql;

                DataTable data = dataConnector.GetData(dbCommand);
                if (data.Rows.Count > 0)
                {
                    for (int i = 0; i < data.Rows.Count; i++)
                    {
                        // Each row yields a new Uzivatel that carries the employee id, the okruh
                        // popis as its role name, and an InterniRole built from id_interni_role.
                        Uzivatel uz = new Uzivatel();
                        uz.IdZamestnanec = Convert.ToInt32(data.Rows[i]["id_zamestnanec"]);
                        uz.NazevInterniRole = Convert.ToString(data.Rows[i]["interni_role"]);
                        uz.InterniRole = new InterniRole(Convert.ToInt32(data.Rows[i]["id_interni_role"]));
                        uzivatele.Add(uz);
                    }
                }

            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru uživatelů s přístupem k Aplikaci podle Interních rolí", ex);
            }

            return uzivatele;
        }

        /// <summary>
        /// Metoda zajistí selekci seznamu uživatelů aplikace.
        /// </summary>
        /// <param name="zobrazitNeplatneZaznamy">true - zobrazit i neplatné záznamy, false - nezobrazovat neplatné záznamy</param>
        /// <returns>Seznam uživatelů podle interních rolí</returns>
        public List<Uzivatel> DejSeznamUzivateluPodleInternichRoli(bool zobrazitNeplatneZaznamy)
        {
            // Unlike the other list methods, this one returns null rather than an empty list when
            // the instance was not loaded.
            if (_idAplikace != Defaults.DefaultInt)
            {
                try
                {
                    DataConnector dataConnector = DataConnector.GetInstance();
                    List<Uzivatel> uzivatele = new List<Uzivatel>();
                    OleDbCommand dbCommand = dataConnector.GetNewCommand();
                    dbCommand.CommandType = CommandType.Text;
                    dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = _idAplikace;

                    // Showing invalid records drops only the date filter; both branches use the
                    // same joins and columns.
                    if (zobrazitNeplatneZaznamy)
                    {
                        dbCommand.CommandText = "select idm_ors_okruh_pusobnosti.popis, idm_zamestnanec.id_zamestnanec, idm_interni_role.platnost_od, idm_interni_role.platnost_do" +
                                                " from idm_interni_role, idm_ors_okruh_pusobnosti, idm_ors_povereni_pusobnosti, idm_ors_uvazek, idm_zamestnanec" +
                                                " where idm_interni_role.id_aplikace = ?" +
                                                " and idm_ors_okruh_pusobnosti.id_okruh_pusobnosti = idm_interni_role.id_okruh_pusobnosti" +
                                                " and idm_ors_povereni_pusobnosti.id_okruh_pusobnosti = idm_ors_okruh_pusobnosti.id_okruh_pusobnosti" +
                                                " and idm_ors_uvazek.id_uvazek = idm_ors_povereni_pusobnosti.id_uvazek" +
                                                " and idm_zamestnanec.id_zamestnanec = idm_ors_uvazek.id_zamestnanec";

                    }
                    else
                    {
                        // This filter checks only the internal role's own dates; the linked okruh,
                        // employment and employee rows are not filtered by date here.
                        DateTime aktualniDatum = dataConnector.getServerDateTime();
                        dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = aktualniDatum;
                        dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = aktualniDatum;
                        dbCommand.CommandText = "select idm_ors_okruh_pusobnosti.popis, idm_zamestnanec.id_zamestnanec, idm_interni_role.platnost_od, idm_interni_role.platnost_do" +
                                                " from idm_interni_role, idm_ors_okruh_pusobnosti, idm_ors_povereni_pusobnosti, idm_ors_uvazek, idm_zamestnanec" +
                                                " where idm_interni_role.id_aplikace = ?" +
                                                " and idm_interni_role.platnost_od <= ? and idm_interni_role.platnost_do >= ?" +
                                                " and idm_ors_okruh_pusobnosti.id_okruh_pusobnosti = idm_interni_role.id_okruh_pusobnosti" +
                                                " and idm_ors_povereni_pusobnosti.id_okruh_pusobnosti = idm_ors_okruh_pusobnosti.id_okruh_pusobnosti" +
                                                " and idm_ors_uvazek.id_uvazek = idm_ors_povereni_pusobnosti.id_uvazek" +
                                                " and idm_zamestnanec.id_zamestnanec = idm_ors_uvazek.id_zamestnanec";
                    }

                    DataTable data = dataConnector.GetData(dbCommand);
                    if (data.Rows.Count > 0)
                    {
                        for (int i = 0; i < data.Rows.Count; i++)
                        {
                            Uzivatel uz = new Uzivatel();
                            uz.IdZamestnanec = Convert.ToInt32(data.Rows[i]["id_zamestnanec"]);
                            // Convert.ToDateTime throws on a DBNull value, and that exception
                            // surfaces as the DataException below.
                            uz.PlatnostOd = Convert.ToDateTime(data.Rows[i]["platnost_od"]);
                            uz.PlatnostDo = Convert.ToDateTime(data.Rows[i]["platnost_do"]);
                            uz.NazevInterniRole = Convert.ToString(data.Rows[i]["popis"]);
                            uzivatele.Add(uz);
                        }
                    }

                    return uzivatele;
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při výběru dat z tabulky interních rolí", ex);
                }
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Metoda načte detail aplikace ze zadaným kódem a id aisu
        /// </summary>
        /// <param name="kodAplikace">Kód aplikace na základě které se načte detail aplikace</param>
        /// <param name="idAis">ID agendového IS patřícího pod načítanou aplikaci</param>
        public void NaplnPodleKodu(string kodAplikace, int idAis)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                // The code is bound as VarChar of length 16 and must match exactly, together with
                // the AIS id.
                dbCommand.Parameters.Add("@kodAplikace", OleDbType.VarChar, 16).Value = kodAplikace;
                dbCommand.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                dbCommand.CommandText = "SELECT * from idm_aplikace WHERE kod_aplikace=? AND id_ais=?";

                DataTable data = dataConnector.GetData(dbCommand);

                // When the code and AIS match more than one row, the same command is reused with
                // two dates appended after the first two parameters, matching the extra ? marks.
                // For example, if three rows match and one of them covers the current date, the
                // second query returns that single row and it is loaded.
                if (data.Rows.Count > 1) //není aktuální záznam - je třeba hledat konkrétnějším dotazem
                {
                    DateTime aktualniDatum = dataConnector.getServerDateTime();
                    dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.CommandText = "SELECT * from idm_aplikace WHERE kod_aplikace=? AND id_ais=? AND platnost_od<=? AND platnost_do>=?";

                    DataTable dataAktualniZaznam = dataConnector.GetData(dbCommand);
                    // If no single current row is found, data still holds several rows, so the
                    // check below skips filling and the instance stays unchanged.
                    if (dataAktualniZaznam.Rows.Count == 1)
                    {
                        data.Rows.Clear();
                        data = dataAktualniZaznam;
                    }
                }

                if (data.Rows.Count == 1)
                {
                    // naplnit does not reset auditing, so calling this method on an instance that
                    // is already filled logs every differing value as a change.
                    naplnit(data.Rows[0]);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky AIS", ex);
            }
        }

        private void naplnit(DataRow row)
        {
            // _idAplikace is set directly, while the other fields go through their audited
            // setters. Because _prvotniNaplneni is set only at the end, the first fill records
            // nothing, and the date setters still apply their null substitutions.
            _idAplikace = DAKonverze.ToInt32(row, "id_aplikace").Value;
            IdAis = DAKonverze.ToInt32(row, "id_ais").Value;
            NazevAplikace = DAKonverze.ToString(row, "nazev");
            KodAplikace = DAKonverze.ToString(row, "kod_aplikace");
            Charakteristika = DAKonverze.ToString(row, "charakteristika");
            PlatnostOd = DAKonverze.ToDateTime(row, "platnost_od");
            PlatnostDo = DAKonverze.ToDateTime(row, "platnost_do");
            DuvodOd = DAKonverze.ToString(row, "duvod_od");
            DuvodDo = DAKonverze.ToString(row, "duvod_do");

            _prvotniNaplneni = true;
        }

        public List<Opravneni> DejOpravneniPodleIdAgendy(int idAgenda)
        {
            List<Opravneni> opravneni = new List<Opravneni>();
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idAgenda", OleDbType.Integer).Value = idAgenda;
                // Uses this instance's id, which is Defaults.DefaultInt on an unloaded object. The
                // parameter order matches the ? marks: agenda first, then application.
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = _idAplikace;
                dbCommand.CommandText = "SELECT id_opravneni from idm_opravneni WHERE id_agenda=? AND id_aplikace=?";

                DataTable data = dataConnector.GetData(dbCommand);
                if (data.Rows.Count > 0)
                {
                    for (int i = 0; i < data.Rows.Count; i++)
                    {
                        // Each id is turned into a full Opravneni through its id constructor, one
                        // call per row.
                        opravneni.Add(new Opravneni(Convert.ToInt32(data.Rows[i]["id_opravneni"])));
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky aisů", ex);
            }
            return opravneni;
        }

        /// <summary>
        /// Metoda selectuje a vrací seznam oprávnění podle id Aplikace
        /// </summary>
        /// <returns>seznam oprávnění</returns>
        public List<Opravneni> DejOpravneni(bool zobrazitNeplatneZaznamy)
        {
            List<Opravneni> opravneni = new List<Opravneni>();
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = _idAplikace;

                // Only the current-records branch sorts, by je_povolen_pristup descending; the
                // full list comes back in whatever order the database returns.
                if (zobrazitNeplatneZaznamy)
                {
                    dbCommand.CommandText = "SELECT id_opravneni from idm_opravneni WHERE id_aplikace=?";
                }
                else
                {
                    DateTime aktualniDatum = dataConnector.getServerDateTime();
                    dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.CommandText = "SELECT id_opravneni from idm_opravneni WHERE id_aplikace=? " +
                                            "AND platnost_od<=? AND platnost_do>=? order by je_povolen_pristup desc";
                }

                DataTable data = dataConnector.GetData(dbCommand);
                if (data.Rows.Count > 0)
                {
                    for (int i = 0; i < data.Rows.Count; i++)
                    {
                        opravneni.Add(new Opravneni(Convert.ToInt32(data.Rows[i]["id_opravneni"])));
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky oprávnění", ex);
            }

            return opravneni;
        }

        /// <summary>
        /// Metoda selectuje a vrací seznam internich roli podle id Aplikace
        /// </summary>
        /// <returns>seznam internich roli</returns>
        public List<InterniRole> DejInterniRole(bool zobrazitNeplatneZaznamy)
        {
            List<InterniRole> interniRole = new List<InterniRole>();
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand dbCommand = dataConnector.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = _idAplikace;

                // Uses the same filter pattern as DejOpravneni, with inclusive bounds on both
                // dates, but neither branch sorts.
                if (zobrazitNeplatneZaznamy)
                {
                    dbCommand.CommandText = "SELECT id_interni_role from idm_interni_role WHERE id_aplikace=?";
                }
                else
                {
                    DateTime aktualniDatum = dataConnector.getServerDateTime();
                    dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = aktualniDatum;
                    dbCommand.CommandText = "SELECT id_interni_role from idm_interni_role WHERE id_aplikace=? " +
                                            "AND platnost_od<=? AND platnost_do>=?";
                }

                DataTable data = dataConnector.GetData(dbCommand);
                if (data.Rows.Count > 0)
                {
                    for (int i = 0; i < data.Rows.Count; i++)
                    {
                        interniRole.Add(new InterniRole(Convert.ToInt32(data.Rows[i]["id_interni_role"])));
                    }
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky interních rolí", ex);
            }

            return interniRole;
        }

        /// <summary>
        /// Metoda tiskne instanci třídy Aplikace jako název aplikace 
        /// </summary>
        public override string ToString()
        {
            // Returns null when no name was ever assigned, for example after the parameterless
            // constructor.
            return NazevAplikace;
        }

        /// <summary>
        /// Metoda která vrátí list platných aplikací daného AIS z databáze
        /// </summary>
        /// <param name="ais">objekt typu ais</param>
        /// <returns>seznam aplikací v list<aplikace></returns>
        public static List<Aplikace> DejSeznamAplikaci(Business.Ais ais)
        {
            // There is no try/catch here, so errors reach the caller in their original type. A
            // null ais causes a NullReferenceException when ais.IdAis is read.
            List<Aplikace> seznamAplikaci = new List<Aplikace>();
            DataConnector dataConnector = DataConnector.GetInstance();
            using (OleDbCommand dbCommand = dataConnector.GetNewCommand())
            {
                DateTime aktualniDatum = dataConnector.getServerDateTime();
                dbCommand.CommandText = "Select * From idm_aplikace Where platnost_od <= ? And platnost_do >= ? And id_ais = ?";
                dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = aktualniDatum;
                // Subtracting the hour count clears only the hours and keeps the minutes and
                // seconds, so 14:35:20 becomes 00:35:20 on the same day. The end date is compared
                // with that value, while the start date uses the full current time.
                dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = aktualniDatum.AddHours(-aktualniDatum.Hour);
                dbCommand.Parameters.Add("@idAis", OleDbType.Integer).Value = ais.IdAis;
                //přidání aplikací do seznamu
                foreach (DataRow row in dataConnector.GetData(dbCommand).Rows)
                {
                    // Each row goes through the DataRow constructor, so every returned Aplikace is
                    // filled and has auditing on.
                    seznamAplikaci.Add(new Aplikace(row));
                }
            }
            return seznamAplikaci;
        }
    }
}
