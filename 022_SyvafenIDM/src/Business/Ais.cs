/*
 * Loads one AIS record from the idm_ais table, either by id, by code through AisData or from a
 * DataRow that is passed in, and exposes its fields as properties. Most property setters add an
 * AuditLog entry (old and new value as text) to a pending list, but only after FillObject has
 * finished once, so the first load logs nothing. Callers collect those entries through
 * GetPendingAuditChanges. Static helpers and private OLE DB queries return the users,
 * applications, agendas and employees tied to the record, and each query can either include or
 * drop rows that are out of date against the server clock.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data;
using Syvafen.IDM.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Business object for one AIS row; the audit list and the fill flag below are what make later
    /// edits traceable.
    /// </summary>
    public class Ais
    {
        #region Members

        /// <summary>
        /// Stays at Defaults.DefaultInt until a row is loaded; Exists and GetListOfAisEmployees
        /// treat that value as "not stored in the database".
        /// </summary>
        int _idAis = Defaults.DefaultInt;

        /// <summary>
        /// Cache for the Ovm property, created lazily and rebuilt whenever IdOvm no longer matches
        /// it.
        /// </summary>
        OVM _ovm;
        int _idOvm;
        int _kodAis;
        string _nazev;

        bool _luRob;
        bool _luRos;
        bool _luRuian;

        /// <summary>
        /// Nullable only until a setter runs: PlatnostOd turns null into the server date and
        /// PlatnostDo turns null into Defaults.DefaultDatetime, so after FillObject neither holds
        /// null.
        /// </summary>
        DateTime? _platnostOd;
        DateTime? _platnostDo;

        string _duvodOd;
        string _duvodDo;

        /// <summary>
        /// False while FillObject assigns the initial values, so those assignments are not audited;
        /// FillObject sets it to true at its end, and every setter call after that adds an entry.
        /// </summary>
        bool _prvotniNaplneni = false;
        /// <summary>
        /// Collects AuditLog entries in the order the setters ran; nothing in this class ever
        /// clears it.
        /// </summary>
        private readonly List<AuditLog> _auditChanges = new List<AuditLog>();

        #endregion

        #region Constructor

        /// <summary>
        /// Leaves every field at its default, so Exists returns false until FillObject or
        /// FillObjectByAisCode is called.
        /// </summary>
        public Ais()
        {
        }

        /// <summary>
        /// Throws DataException when AisData.FindById returns null, so a constructed instance
        /// always holds a loaded row.
        /// </summary>
        public Ais(int aisId)
        {
            var aisData = new AisData();
            var retval = aisData.FindById(aisId);
            if(retval == null) throw new DataException($"Nepodařilo se v tabulce idm_ais najít požadovaný objekt s parametrem id_ais={aisId}");
            FillObject(retval);
        }

        /// <summary>
        /// A null row is not an error here; the object stays empty, as with the parameterless
        /// constructor.
        /// </summary>
        public Ais(DataRow dataRow)
        {
            if (dataRow != null)
            {
                FillObject(dataRow);
            }
        }
        #endregion

        #region Properties

        /// <summary>
        /// Unlike the other setters, this one writes no audit entry.
        /// </summary>
        public int IdAis
        {
            get { return _idAis; }
            set { _idAis = value; }
        }
        public int IdOvm
        {
            get
            {
                return _idOvm;
            }
            set
            {
                // Assigning the current value returns early, so repeated assignments produce no
                // duplicate audit entries.
                if (_idOvm == value) return;
                if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.OrganVerejneMoci, Convert.ToString(_idOvm), Convert.ToString(value)));
                _idOvm = value;
            }
        }
        /// <summary>
        /// Loads the OVM on first access and reloads it when IdOvm has changed since; for example,
        /// after loading OVM 5 and setting IdOvm to 7, the next read builds new OVM(7). The null
        /// check runs first so that _ovm.IdOvm is never read on null.
        /// </summary>
        public OVM Ovm
        {
            get
            {
                if (_ovm == null)
                {
                    _ovm = new OVM(IdOvm);
                }
                if (_ovm.IdOvm != IdOvm)
                {
                    _ovm = new OVM(IdOvm);
                }
                return _ovm;
            }
        }
        public int KodAis
        {
            get
            {
                return _kodAis;
            }
            set
            {
                if (_kodAis != value)
                {
                    // The audit entry is keyed by _idAis, so it belongs to whichever record is
                    // loaded at the moment of the change.
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailAisKod, Convert.ToString(_kodAis), Convert.ToString(value)));
                    _kodAis = value;
                }
            }
        }
        public string Nazev
        {
            get
            {
                return _nazev;
            }
            set
            {
                // Plain string comparison, so replacing null with an empty string counts as a
                // change and is audited.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailAisNazev, _nazev, value));
                    _nazev = value;
                }
            }
        }
        public bool PouzivatLokalniUlozisteRob
        {
            get
            {
                return _luRob;
            }
            set
            {
                if (_luRob != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailAisLuRob, Convert.ToString(_luRob), Convert.ToString(value)));
                    _luRob = value;
                }
            }
        }
        public bool PouzivatLokalniUlozisteRos
        {
            get
            {
                return _luRos;
            }
            set
            {
                if (_luRos != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailAisLuRos, Convert.ToString(_luRos), Convert.ToString(value)));
                    _luRos = value;
                }
            }
        }
        public bool PouzivatLokalniUlozisteRuian
        {
            get
            {
                return _luRuian;
            }
            set
            {
                if (_luRuian != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailAisLuRuian, Convert.ToString(_luRuian), Convert.ToString(value)));
                    _luRuian = value;
                }
            }
        }

        /// <summary>
        /// Plain auto-properties: FillObject sets them, but changes to them are never audited.
        /// </summary>
        public bool IsAccessAgendaControlled { get; set; }

        public bool IsAccessApplicationControlled { get; set; }

        /// <summary>
        /// Datum, od kterého je aplikace platná
        /// </summary>
        public DateTime? PlatnostOd
        {
            get
            {
                return _platnostOd;
            }
            set
            {
                // The connector is fetched on every assignment, but the server date is only read
                // when the value passed in is null.
                var dbCon = DataConnector.GetInstance(SQLConfig.enUloziste.Server);
                var datum = value ?? dbCon.getServerDate();
                if (_platnostOd == datum) return;
                // No entry is logged when the old value was null, even after the first fill. The
                // old value is written as a short date, while the new one uses the full
                // DateTime.ToString, time included.
                if (_prvotniNaplneni && _platnostOd.HasValue) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), datum.ToString()));
                _platnostOd = datum;
            }
        }

        /// <summary>
        /// Datum, do kterého je aplikace platná
        /// </summary>
        public DateTime? PlatnostDo
        {
            get
            {
                return _platnostDo;
            }
            set
            {
                // Null is stored as Defaults.DefaultDatetime, so a missing end date still compares
                // as a real DateTime in JeAktualnePlatny and in the equality check below.
                var datum = value ?? Defaults.DefaultDatetime;
                if (_platnostDo == datum) return;
                if (_prvotniNaplneni && _platnostDo.HasValue) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), datum.ToString()));
                _platnostDo = datum;
            }
        }

        /// <summary>
        /// Důvod, na základě kterého je aplikace umístěna v archivu - POD
        /// </summary>
        public string DuvodOd
        {
            get
            {
                return _duvodOd;
            }
            set
            {
                // Same pattern as Nazev: an equal value returns early, and a change after the
                // first fill is audited with its old and new text.
                if (_duvodOd == value) return;
                if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailDuvodOd, _duvodOd, value));
                _duvodOd = value;
            }
        }

        /// <summary>
        /// Důvod, na základě kterého je aplikace umístěna v archivu - POD
        /// </summary>
        public string DuvodDo
        {
            get
            {
                return _duvodDo;
            }
            set
            {
                if (_duvodDo == value) return;
                if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_idAis, enTrida.Ais, Resources.DetailDuvodDo, _duvodDo, value));
                _duvodDo = value;
            }
        }

        /// <summary>
        /// Určuje, zda je záznam platný
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // Reads the server date on each call. Both bounds are inclusive, so a record whose
                // PlatnostDo equals today's server date is still valid. A lifted comparison with a
                // null bound yields false.
                var serverDate = DataConnector.GetInstance(SQLConfig.enUloziste.Server).getServerDate();
                return PlatnostOd <= serverDate && PlatnostDo >= serverDate;
            }
        }

        #endregion

        #region Public methods

        /// <summary>
        /// Metoda vrací true, pokud v datech poskytovaný objekt existuje v databázi
        /// </summary>
        /// <returns></returns>
        public bool Exists()
        {
            // Checks only the in-memory id and runs no database query, so a record deleted after
            // loading still reports true.
            return (!(_idAis == Defaults.DefaultInt));
        }

        /// <summary>
        /// Metoda vrací seznam zaměstnanců z AIS
        /// </summary>
        /// <returns></returns>
        public List<Zamestnanec> GetListOfAisEmployees()
        {
            var zamestnanecData = new ZamestnanecData();
            // Returns null rather than an empty list for an object that has never been loaded;
            // callers must handle both.
            if (IdAis == Defaults.DefaultInt) return null;
            return zamestnanecData.FindListEmployeesByAisId(IdAis);
        }

        /// <summary>
        /// Metoda vrací seznam aktivních AIS
        /// </summary>
        /// <param name="ovmId">Id OVM pro filtrování</param>
        /// <returns>Vrací seznam aktivních AIS</returns>
        public static List<Ais> GetListOfActiveAis(int ovmId = 0)
        {
            // ovmId is passed to AisData unchanged, and the default 0 is forwarded the same way.
            var aisData = new AisData();
            return aisData.FindListActiveAis(ovmId);
        }

        /// <summary>
        /// Metoda vrací seznam všech AIS
        /// </summary>
        /// <param name="ovmId">Id OVM pro filtrování</param>
        /// <returns>Vrací seznam všech AIS</returns>
        public static List<Ais> GetListOfAllAis(int ovmId = 0)
        {
            var aisData = new AisData();
            return aisData.FindListAllAis(ovmId);
        }

        /// <summary>
        /// Metoda vrací tabulku aktivních AIS
        /// </summary>
        /// <param name="ovmId">Id OVM pro filtrování</param>
        /// <returns></returns>
        public static DataTable GetDataTableOfActiveAis(int ovmId = 0)
        {
            var aisData = new AisData();
            return aisData.FindActiveAis(ovmId);
        }

        /// <summary>
        /// Metoda vrací tabulku všech AIS
        /// </summary>
        /// <param name="ovmId">Id OVM pro filtrování</param>
        /// <returns></returns>
        public static DataTable GetDataTableOfAllAis(int ovmId = 0)
        {
            var aisData = new AisData();
            return aisData.FindAllAis(ovmId);
        }

        /// <summary>
        /// Filters by employee instead of OVM; the query itself is in AisData.FindActiveAisByUser.
        /// </summary>
        public static DataTable GetDataTableOfActiveAisByUser(int employeeId)
        {
            var aisData = new AisData();
            return aisData.FindActiveAisByUser(employeeId);
        }

        internal List<AuditLog> GetPendingAuditChanges()
        {
            // Returns the live list, not a copy, so anything the caller adds or removes changes
            // this object's pending audit entries.
            return _auditChanges;
        }

        /// <summary>
        /// Metoda naplní instanci objektu hodnotami z DataRow.
        /// </summary>
        /// <param name="dataRow"></param>
        public void FillObject(DataRow dataRow)
        {
            // The id is written to the field directly, not through the setter, and comes first so
            // that audit entries raised by the setters below carry the new id. If FillObject is
            // called again on a filled object, the flag is already true and each changed field is
            // audited.
            _idAis = Convert.ToInt32(dataRow["id_ais"]);
            IdOvm = Convert.ToInt32(dataRow["id_ovm"]);
            KodAis = Convert.ToInt32(dataRow["kod_ais"]);
            Nazev = DAKonverze.ToString(dataRow["nazev"]);

            PouzivatLokalniUlozisteRob = Convert.ToBoolean(dataRow["je_pouzivat_lu_rob"]);
            PouzivatLokalniUlozisteRos = Convert.ToBoolean(dataRow["je_pouzivat_lu_ros"]);
            PouzivatLokalniUlozisteRuian = Convert.ToBoolean(dataRow["je_pouzivat_lu_ruian"]);

            // A DBNull in either column is read as false instead of letting Convert.ToBoolean
            // fail.
            IsAccessAgendaControlled = dataRow["pouzivat_spravu_agend"] != DBNull.Value && Convert.ToBoolean(dataRow["pouzivat_spravu_agend"]);
            IsAccessApplicationControlled = dataRow["pouzivat_interni_role"] != DBNull.Value && Convert.ToBoolean(dataRow["pouzivat_interni_role"]);

            // Both dates go through their setters, so null from the row becomes the server date
            // (od) or Defaults.DefaultDatetime (do).
            PlatnostOd = DAKonverze.ToDateTime(dataRow["platnost_od"]);
            PlatnostDo = DAKonverze.ToDateTime(dataRow["platnost_do"]);

            DuvodOd = DAKonverze.ToString(dataRow["duvod_od"]);
            DuvodDo = DAKonverze.ToString(dataRow["duvod_do"]);

            // Set last so that none of the assignments above are logged on the first load.
            _prvotniNaplneni = true;
        }

        /// <summary>
        /// Metoda naplní instanci objektu hodnotami ze záznamu zjištěném podle dodaného kódu
        /// </summary>
        /// <param name="aisCode"></param>
        public void FillObjectByAisCode(int aisCode)
        {
            var aisData = new AisData();
            // A missing code raises DataException. In that case the object keeps whatever state it
            // had before the call.
            var result = aisData.FindByCode(aisCode);
            if (result == null)
            {
                throw new DataException("Nepodařilo se v tabulce idm_ais najít požadovaný objekt s parametrem kod_ais=" + aisCode);
            }
            FillObject(result);
        }

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - pocház z interních rolí platných i neplatných
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        public List<Uzivatel> GetAllUzivatelAccessingByInterniRole()
        {
            // true keeps internal roles and linked records whatever their validity dates.
            return DejPristupujiciUzivatelePodleInternichRoli(true);
        }

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - pocház z interních rolí pouze platných
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        public List<Uzivatel> GetActiveUzivatelAccessingByInterniRole()
        {
            return DejPristupujiciUzivatelePodleInternichRoli(false);
        }

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - kompletní seznam včetně neplatných
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        public List<Uzivatel> GetAllUzivatel()
        {
            return DejPristupujiciUzivatele(true);
        }

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - seznam s pouze platnými záznamy
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        public List<Uzivatel> GetActiveUzivatel()
        {
            return DejPristupujiciUzivatele(false);
        }

        /// <summary>
        /// Metoda zjišťuje seznam všech agend pro zadanou AIS (bez konkrétní autorizace pro uživatele).
        /// </summary>
        /// <returns>Seznam agend pro konkrétní AIS.</returns>
        public List<Agenda> GetListOfAllAgendas()
        {
            var aisData = new AisData();
            // Looks up by the record's IdOvm, not by its id, so it returns the agendas of the
            // owning OVM.
            return aisData.FindAllAgendasByOvm(IdOvm);
        }

        /// <summary>
        /// Metoda zjišťuje, které aplikace jsou napojeny na zadanou AIS - kompletní seznam včetně neplatných.
        /// </summary>
        /// <returns>Seznam aplikací, které jsou napojeny na konrétní AIS.</returns>
        public List<Aplikace> GetAllApplications()
        {
            return DejPrivazaneAplikace(true);
        }

        /// <summary>
        /// Metoda zjišťuje, které aplikace jsou napojeny na zadanou AIS - pouze s platnými záznamy.
        /// </summary>
        /// <returns>Seznam aplikací, které jsou napojeny na konrétní AIS.</returns>
        public List<Aplikace> GetActiveApplications()
        {
            return DejPrivazaneAplikace(false);
        }

        /// <summary>
        /// Vrácení stringové hodnoty objektu.
        /// </summary>
        /// <returns></returns>
        public override string ToString()
        {
            // Returns null when Nazev has never been set or the row held none.
            return Nazev;
        }

        #endregion

        #region Private methods

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - plati pro IDM 4.0
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        [Obsolete("Bude přepsáno do AisData a odstraněno")]
        List<Uzivatel> DejPristupujiciUzivatelePodleInternichRoli(bool zobrazitNeplatneZaznamy)
        {
            // Joins this AIS's applications to internal roles, then to scope assignments,
            // workloads and employees, and returns one Uzivatel per resulting row.
            var retval = new List<Uzivatel>();
            try
            {
                var dbCon = DataConnector.GetInstance(SQLConfig.enUloziste.Server);
                OleDbCommand cmd = dbCon.GetNewCommand();
                cmd.CommandType = CommandType.Text;

                //parametry
                cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = _idAis;
                if (zobrazitNeplatneZaznamy)
                {
                    cmd.CommandText =
                        @"SELECT idm_zamestnanec.id_zamestnanec, idm_interni_role.platnost_od, idm_interni_role.platnost_do 
FROM idm_aplikace, idm_interni_role, idm_ors_povereni_pusobnosti, idm_ors_uvazek, idm_zamestnanec 
WHERE (idm_aplikace.id_ais = ?) 
AND (idm_aplikace.id_aplikace = idm_interni_role.id_aplikace) 
AND (idm_ors_povereni_pusobnosti.id_okruh_pusobnosti = idm_interni_role.id_okruh_pusobnosti) 
AND (idm_ors_uvazek.id_uvazek = idm_ors_povereni_pusobnosti.id_uvazek)
AND (idm_zamestnanec.id_zamestnanec = idm_ors_uvazek.id_zamestnanec)";
                }
                else
                {
                    // Takes server date and time once, so all ten bounds below compare against the
                    // same instant.
                    var serverDate = dbCon.getServerDateTime();
                    // Added in od/do pairs in the same order as the ? placeholders that follow
                    // id_ais (application, internal role, scope assignment, workload, employee);
                    // reordering these lines binds dates to the wrong columns.
                    cmd.Parameters.Add("@platnostOd1", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo1", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostOd2", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo2", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostOd3", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo3", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostOd4", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo4", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostOd5", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo5", OleDbType.Date).Value = serverDate;

                    cmd.CommandText =
                        @"SELECT idm_zamestnanec.id_zamestnanec, idm_interni_role.platnost_od, idm_interni_role.platnost_do
FROM idm_aplikace, idm_interni_role, idm_ors_povereni_pusobnosti, idm_ors_uvazek, idm_zamestnanec 
WHERE (idm_aplikace.id_ais = ?)
AND (idm_aplikace.platnost_od <= ?)
AND (idm_aplikace.platnost_do >= ?)
AND (idm_aplikace.id_aplikace = idm_interni_role.id_aplikace) 
AND (idm_interni_role.platnost_od <= ?)
AND (idm_interni_role.platnost_do >= ?)
AND (idm_ors_povereni_pusobnosti.id_okruh_pusobnosti = idm_interni_role.id_okruh_pusobnosti) 
AND (idm_ors_povereni_pusobnosti.platnost_od <= ?)
AND (idm_ors_povereni_pusobnosti.platnost_do >= ?)
AND (idm_ors_uvazek.id_uvazek = idm_ors_povereni_pusobnosti.id_uvazek)
AND (idm_ors_uvazek.platnost_od <= ?)
AND (idm_ors_uvazek.platnost_do >= ?)
AND (idm_zamestnanec.id_zamestnanec = idm_ors_uvazek.id_zamestnanec)
AND (idm_zamestnanec.platnost_od <= ?)
AND (idm_zamestnanec.platnost_do >= ?)";
                }
                // The result is not deduplicated: an employee reached through several roles or
                // workloads appears once per matching row.
                var dt = dbCon.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        var retVals = new Uzivatel();
                        retVals.IdAIS = _idAis;
                        retVals.IdZamestnanec = Convert.ToInt32(dt.Rows[i]["id_zamestnanec"]);
                        // JeAdmin is always false, and the validity dates copied below are those
                        // of the internal role, not of the employee.
                        retVals.JeAdmin = false;
                        retVals.PlatnostOd = Convert.ToDateTime(dt.Rows[i]["platnost_od"]);
                        retVals.PlatnostDo = Convert.ToDateTime(dt.Rows[i]["platnost_do"]);
                        retval.Add(retVals);
                    }
                }
            }
            catch (Exception exception)
            {
                // Any failure, including a conversion error in the loop, is rethrown as
                // DataException with the original as the inner exception.
                throw new DataException("Chyba při výběru uživatelů s přístupem k AIS podle Interních rolí", exception);
            }
            // An empty query result yields an empty list, never null.
            return retval;
        }

        /// <summary>
        /// Metoda zjišťuje, jací uživatelé mají přístup k zadané AIS - nově - plati pro IDM 4.0
        /// </summary>
        /// <returns>Seznam uživatelů mající přístup k zadané AIS.</returns>
        [Obsolete("Bude přepsáno do AisData a odstraněno")]
        List<Uzivatel> DejPristupujiciUzivatele(bool zobrazitNeplatneZaznamy)
        {
            var retval = new List<Uzivatel>();
            try
            {
                var dbCon = DataConnector.GetInstance(SQLConfig.enUloziste.Server);
                OleDbCommand cmd = dbCon.GetNewCommand();
                cmd.CommandType = CommandType.Text;

                //parametry
                cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = _idAis;

                if (zobrazitNeplatneZaznamy)
                {
                    // Without date filtering, every user row linked to this AIS is returned.
                    cmd.CommandText = @"SELECT id_uzivatel FROM idm_uzivatel WHERE id_ais=?";
                }
                else
                {
                    // One server timestamp serves both bounds; the parameter order must match
                    // id_ais, platnost_od, platnost_do in the SQL.
                    var serverDate = dbCon.getServerDateTime();
                    cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = serverDate;
                    cmd.CommandText = @"SELECT id_uzivatel FROM idm_uzivatel WHERE id_ais=? AND platnost_od<=? AND platnost_do>=?";
                }
                var dt = dbCon.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        // Builds each user from its id through the Uzivatel(int) constructor, one
                        // call per row.
                        retval.Add(new Uzivatel(Convert.ToInt32(dt.Rows[i]["id_uzivatel"])));
                    }
                }
            }
            catch (Exception exception)
            {
                // Wraps any exception as DataException and keeps the original as the inner
                // exception.
                throw new DataException("Chyba při výběru dat z tabulky zaměstnanců", exception);
            }
            return retval;
        }

        /// <summary>
        /// Metoda zjišťuje, které aplikace jsou napojeny na zadanou AIS.
        /// </summary>
        /// <returns>Seznam aplikací, které jsou napojeny na konrétní AIS.</returns>
        [Obsolete("Bude přepsáno do AisData a odstraněno")]
        List<Aplikace> DejPrivazaneAplikace(bool zobrazitNeplatneZaznamy)
        {
            var retval = new List<Aplikace>();
            try
            {
                var dbCon = DataConnector.GetInstance(SQLConfig.enUloziste.Server);
                OleDbCommand cmd = dbCon.GetNewCommand();
                cmd.CommandType = CommandType.Text;

                //parametry
                cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = _idAis;
                if (zobrazitNeplatneZaznamy)
                {
                    // Returns every application linked to this AIS, including those whose validity
                    // has ended.
                    cmd.CommandText = @"SELECT id_aplikace FROM idm_aplikace WHERE id_ais=?";
                }
                else
                {
                    // Same positional binding as above: id_ais first, then the two date bounds,
                    // both set to one server timestamp.
                    var serverDate = dbCon.getServerDateTime();
                    cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = serverDate;
                    cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = serverDate;
                    cmd.CommandText = @"SELECT id_aplikace FROM idm_aplikace WHERE id_ais=? AND platnost_od<=? AND platnost_do>=?";
                }
                var dt = dbCon.GetData(cmd);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        // One Aplikace is built from its id for each row, in the order the query
                        // returns the rows.
                        retval.Add(new Aplikace(Convert.ToInt32(dt.Rows[i]["id_aplikace"])));
                    }
                }
            }
            catch (Exception exception)
            {
                // Wraps any exception as DataException with the original kept as the inner
                // exception; an empty result yields an empty list.
                throw new DataException("Chyba při výběru dat z tabulky aplikací", exception);
            }
            return retval;
        }
        #endregion
    }
}
