/*
 * Holds the login token issued for one AIS, and the scheduler records kept in the IDM tables
 * idm_scheduler and idm_scheduler_agenda, which are read and written through OleDb with positional
 * parameters. A Scheduler is loaded in one of three ways: by AIS code together with the
 * async-queue flag, by AIS code together with a register, or from a row that SchedulerSeznam has
 * already fetched. It then loads its employee, AIS, application and agenda list lazily, on first
 * read. Defaults.DefaultInt marks an id as not yet assigned, and both Ulozit methods use it to
 * choose between insert and update. Scheduler.Ulozit saves its agendas after itself, so that each
 * agenda reads the scheduler's newly assigned id.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Logger;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using Syvafen.Core.Diagnostics;
using System.Data;
using System.Data.OleDb;
using System.Runtime.Serialization;
using Syvafen.Core.Helper;
using Syvafen.IDM.Business.Providers;
using DataException = Syvafen.Core.Exceptions.DataException;

#pragma warning disable CS1591 // Chybějící komentář k veřejně viditelnému typu nebo členu

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Serializable login result for one AIS. The constructor starts it as a failed, non-admin
    /// login with no employee, and the caller fills in the employee, the flags and the certificate.
    /// </summary>
    [DataContract]
    public sealed class PrihlasovaciToken
    {
        /// <summary>
        /// Cache for the certificate built by GetCertifikat. It is not a data member, so a
        /// deserialized token starts with it empty and rebuilds it from Certifikat on first use.
        /// </summary>
        X509Certificate2 _certifikat;

        [DataMember]
        public int KodAis { get; private set; }

        [DataMember]
        public int? IdZamestnanec { get; set; }

        [DataMember]
        public string JmenoZamestnance { get; set; }

        [DataMember]
        public string PrijmeniZamestnance { get; set; }

        [DataMember]
        public DateTime DatumNarozeniZamestnance { get; set; }

        [DataMember]
        public bool JeAdmin { get; set; }

        [DataMember]
        public bool JeAiseo { get; set; }

        /// <summary>
        /// Raw certificate bytes; GetCertifikat needs them and throws DataException when they are
        /// null.
        /// </summary>
        [DataMember]
        public byte[] Certifikat { get; set; }

        /// <summary>
        /// Encrypted password for Certifikat. When it is blank, the bytes are loaded without a
        /// password; otherwise Crypto.Decrypt turns it into the password.
        /// </summary>
        [DataMember]
        public string CertifikatHesloCrypted { get; set; }

        [DataMember]
        public enStavAutentizace StavAutentizace { get; set; }

        /// <summary>
        /// Reads the setting from a new ApplicationConfig on every call; only the constructor calls
        /// it.
        /// </summary>
        private bool NastavAiseo()
        {
            Syvafen.Core.Data.ApplicationConfig appConfig = new Syvafen.Core.Data.ApplicationConfig();
            return (appConfig.PovolitAiseo);
        }

        /// <summary>
        /// Builds the certificate once and returns the cached instance from then on, so changes to
        /// Certifikat or to the password after the first successful call have no effect.
        /// </summary>
        public X509Certificate2 GetCertifikat()
        {
            Crypto crypto = new Crypto();

            if ((_certifikat == null) && (this.Certifikat != null))
            {
                if (String.IsNullOrWhiteSpace(this.CertifikatHesloCrypted))
                {
                    _certifikat = new X509Certificate2(this.Certifikat);
                }
                else
                {
                    _certifikat = new X509Certificate2(this.Certifikat, crypto.Decrypt(this.CertifikatHesloCrypted));
                }
            }
            // The cache can still be empty here only when Certifikat is null, because the
            // X509Certificate2 constructors either succeed or throw.
            if (_certifikat == null)
            {
                throw new DataException("Nelze najít certifikát k AIS s kódem " + this.KodAis.ToString() + " pro uživatele " + this.JmenoZamestnance + " " + this.PrijmeniZamestnance);
            }
            return _certifikat;
        }

        /// <summary>
        /// Only this constructor assigns KodAis, so a token stays bound to the AIS code it was
        /// created for.
        /// </summary>
        public PrihlasovaciToken(int kodAis)
        {
            KodAis = kodAis;
            JeAdmin = false;
            JeAiseo = NastavAiseo();
            // A token counts as a failed login until the caller sets another state.
            StavAutentizace = enStavAutentizace.NeuspesnePrihlaseni;
            DatumNarozeniZamestnance = Defaults.DefaultDatetime;
        }
    }

    /// <summary>
    /// obsahuje informace o jednotlivých zpracováních notifikací změn v Referenčních zdrojích (tj. ROB a REN)
    /// </summary>
    public sealed class Scheduler
    {
        /// <summary>
        /// Creates an unsaved scheduler with every id at the marker value, so the first call to
        /// Ulozit inserts it.
        /// </summary>
        public Scheduler()
        {
            inicializace();
        }

        /// <summary>
        /// Defaults.DefaultInt marks each id as unset; Ulozit, JeNaplneno and the lazy getters all
        /// test against it.
        /// </summary>
        void inicializace()

        {
            IdScheduler = Defaults.DefaultInt;
            IdZamestnanec = Defaults.DefaultInt;
            IdAis = Defaults.DefaultInt;
            IdAplikace = Defaults.DefaultInt;
        }

        /// <summary>
        /// Loads the single scheduler that serves the asynchronous queue for this AIS code. It
        /// throws DataException when the query fails or when it matches zero rows or several.
        /// </summary>
        public Scheduler(int kodAis)
        {
            inicializace();
            naplnitProAsyncFrontu(kodAis);

        }

        /// <summary>
        /// Loads the single scheduler for this AIS code and register. A row count other than one
        /// throws NoSchedulerException, which lets callers tell a missing setting apart from a
        /// query failure, reported as DataException.
        /// </summary>
        public Scheduler(int kodAis, enRegistr registr)
        {
            inicializace();
            naplnitProRegistr(kodAis, registr);
        }

        public int IdScheduler { get; private set; }

        public int IdAis { get; private set; }

        public int IdAplikace { get; set; }

        public int IdZamestnanec { get; private set; }

        /// <summary>
        /// Cached employee. It is declared as the interface, but the getter always casts it to
        /// Zamestnanec.
        /// </summary>
        private IZamestnanec _Zamestnanec = null;

        public Zamestnanec Zamestnanec
        {
            get
            {
                // Loads only when an id is set. If the employee is missing or not currently valid,
                // a warning is traced and null is returned while IdZamestnanec stays set, so every
                // later read repeats the lookup.
                if ((_Zamestnanec == null) && (IdZamestnanec != Defaults.DefaultInt))
                {
                    _Zamestnanec = new Zamestnanec(this.IdZamestnanec);
                    if ((!((Zamestnanec)_Zamestnanec).Existuje()) || (!((Zamestnanec)_Zamestnanec).JeAktualnePlatny))
                    {
                        System.Diagnostics.Trace.TraceWarning(String.Format("Pro scheduler ID {0} nebyl nalezen aktuálně platný zaměstnanec s ID {1}", this.IdScheduler, this.IdZamestnanec));
                        _Zamestnanec = null;
                    }
                }
                return (Zamestnanec)_Zamestnanec;
            }
            // Setting null puts IdZamestnanec back to the marker, which makes JeNaplneno false.
            set
            {
                _Zamestnanec = value;
                if (_Zamestnanec == null)
                {
                    IdZamestnanec = Defaults.DefaultInt;
                }
                else
                {
                    IdZamestnanec = value.IdZamestnanec;
                }
            }
        }

        private Ais _ais = null;

        public Ais Ais
        {
            get
            {
                // Loaded from IdAis on first read and cached after that; the setter keeps IdAis in
                // step with the object.
                if ((_ais == null) && (IdAis != Defaults.DefaultInt))
                {
                    _ais = new Ais(IdAis);
                }
                return _ais;
            }
            set
            {
                _ais = value;
                if (value != null)
                {
                    IdAis = value.IdAis;
                }
                else
                {
                    IdAis = Defaults.DefaultInt;
                }
            }
        }

        private Aplikace _aplikace = null;

        public Aplikace Aplikace
        {
            get
            {
                // IdAplikace has a public setter, so changing it after the first read leaves the
                // cached Aplikace unchanged.
                if ((_aplikace == null) && (IdAplikace != Defaults.DefaultInt))
                {
                    _aplikace = new Aplikace(IdAplikace);
                }
                return _aplikace;
            }
            set
            {
                _aplikace = value;
                if (value != null)
                {
                    IdAplikace = value.IdAplikace;
                }
                else
                {
                    IdAplikace = Defaults.DefaultInt;
                }
            }
        }

        /// <summary>
        /// Null is stored as DBNull by cmdScheduler and read back as null by naplnit.
        /// </summary>
        public enRegistr? Registr { get; set; }
        public bool JeAsyncFronta { get; set; }
        public DateTime? PosledniDokonceni { get; set; }
        public string Chyba { get; set; }

        SchedulerAgendaSeznam _schedulerAgendaSeznam = null;

        /// <summary>
        /// Created on first read. It queries idm_scheduler_agenda by the IdScheduler current at
        /// that moment, which for an unsaved scheduler is the marker value.
        /// </summary>
        public SchedulerAgendaSeznam SchedulerAgendaSeznam
        {
            get
            {
                if (_schedulerAgendaSeznam == null)
                {
                    _schedulerAgendaSeznam = new SchedulerAgendaSeznam(this);
                }
                return _schedulerAgendaSeznam;
            }
        }

        /// <summary>
        /// Requires the employee, application and AIS ids plus at least one agenda. Because the
        /// agenda check reads SchedulerAgendaSeznam, it may run a database query.
        /// </summary>
        public bool JeNaplneno
        {
            get
            {
                bool jeNaplneno = true;
                if (IdZamestnanec == Defaults.DefaultInt) jeNaplneno = false;
                if (IdAplikace == Defaults.DefaultInt) jeNaplneno = false;
                if (IdAis == Defaults.DefaultInt) jeNaplneno = false;
                if (this.SchedulerAgendaSeznam.Count == 0)
                {
                    jeNaplneno = false;

                }
                return (jeNaplneno);
            }
        }

        public bool JeChyba
        {
            get
            {
                if (String.IsNullOrWhiteSpace(this.Chyba))
                {
                    return (false);
                }
                return (true);
            }
        }

        public readonly bool synchroneAgendy;
        public readonly bool sluzby_2023 = true;

        /// <summary>
        /// Copies one idm_scheduler row into the properties. The registr column may be NULL: a NULL
        /// becomes a null Registr, and any other value is cast to enRegistr.
        /// </summary>
        private void naplnit(DataRow row)
        {
            Crypto crypto = new Crypto();
            IdScheduler = DAKonverze.ToInt32(row, "id_scheduler").Value;
            IdAis = DAKonverze.ToInt32(row, "id_ais").Value;
            IdAplikace = DAKonverze.ToInt32(row, "id_aplikace").Value;
            IdZamestnanec = DAKonverze.ToInt32(row, "id_zamestnanec").Value;
            var registrHodnota = DAKonverze.ToShort(row, "registr");
            Registr = registrHodnota == null ? (enRegistr?)null : (enRegistr)registrHodnota.GetValueOrDefault();
            JeAsyncFronta = DAKonverze.ToBoolean(row, "je_async_fronta").Value;
            PosledniDokonceni = DAKonverze.ToDateTime(row, "posledni_dokonceni");
            Chyba = DAKonverze.ToString(row, "chyba");
        }

        private void naplnitProAsyncFrontu(int kodAis)
        {
            DataConnector _DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = _DataConnector.GetNewCommand())
            {
                command.CommandType = CommandType.Text;
                // Joins idm_ais because the caller passes the AIS code rather than the id_ais
                // stored in idm_scheduler.
                command.CommandText = "select sched.* from idm_scheduler sched join idm_ais ais On sched.id_ais = ais.id_ais Where kod_ais = ? And je_async_fronta = ?";
                // OleDb binds '?' placeholders by position, so parameters must be added in the
                // order the placeholders appear; the parameter names play no part in matching.
                command.Parameters.Add("@kodAis", OleDbType.Integer).Value = kodAis;
                command.Parameters.Add("@jeAsyncFronta", OleDbType.Boolean).Value = true;
                DataTable dataTable = null;
                try
                {
                    dataTable = _DataConnector.GetData(command);
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při načítání dat z tabulky idm_scheduler pro kodAis = " + kodAis.ToString(), e);
                }
                // Exactly one row is required. For example, two async-queue schedulers for the
                // same AIS code throw just as no scheduler does.
                if (dataTable.Rows.Count != 1)
                {
                    throw new DataException("Nenalezeno nastavení scheduleru pro práci s asynchronní frontou pro kodAis = " + kodAis.ToString());
                }
                naplnit(dataTable.Rows[0]);
            }
        }

        private void naplnitProRegistr(int kodAis, enRegistr registr)
        {
            DataConnector _DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = _DataConnector.GetNewCommand())
            {
                command.CommandType = CommandType.Text;
                command.CommandText = "select sched.* from idm_scheduler sched join idm_ais ais On sched.id_ais = ais.id_ais Where kod_ais = ? And registr = ?";
                command.Parameters.Add("@kodAis", OleDbType.Integer).Value = kodAis;
                command.Parameters.Add("@registr", OleDbType.SmallInt).Value = (short)registr;
                DataTable dataTable = null;
                try
                {
                    dataTable = _DataConnector.GetData(command);
                }
                catch (Exception e)
                {
                    throw new DataException(String.Format("Chyba při načítání dat z tabulky idm_scheduler pro kodAis = {0}", kodAis.ToString()), e);
                }
                if (dataTable.Rows.Count != 1)
                {
                    throw new NoSchedulerException(String.Format("Nenalezeno nastavení scheduleru pro zpracování notifikací registru {0} pro kodAis = {1}", registr.ToString(), kodAis.ToString()));
                }
                naplnit(dataTable.Rows[0]);
            }
        }

        /// <summary>
        /// Used by SchedulerSeznam to wrap rows it has already loaded.
        /// </summary>
        internal Scheduler(DataRow row)
        {
            inicializace();
            naplnit(row);
        }

        /// <summary>
        /// Adds the seven column values in the order both the Insert and the Update texts expect.
        /// Ulozit sets the text afterwards and, for Update, appends the id last.
        /// </summary>
        private OleDbCommand cmdScheduler(DataConnector DataConnector)
        {
            Crypto crypto = new Crypto();
            OleDbCommand command = DataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
            command.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAis;
            command.Parameters.Add("@idAplikace", OleDbType.Integer).Value = IdAplikace;
            // A null Registr, PosledniDokonceni or Chyba is sent as DBNull, so the column is
            // stored as NULL.
            command.Parameters.Add("@registr", OleDbType.SmallInt).Value = (Registr == null) ? (object)DBNull.Value : ((short)Registr.GetValueOrDefault());
            command.Parameters.Add("@jeAsyncFronta", OleDbType.Boolean).Value = JeAsyncFronta;
            command.Parameters.Add("@posledniDokonceni", OleDbType.Date).Value = (object)PosledniDokonceni ?? DBNull.Value;
            command.Parameters.Add("@chyba", OleDbType.VarChar, 1000).Value = (object)Chyba ?? DBNull.Value;

            return command;
        }

        /// <summary>
        /// Smaže Scheduler
        /// </summary>
        public void Smazat()
        {
            // Deletes the row by IdScheduler and leaves the object's properties unchanged. Any
            // failure is wrapped in DataException.
            try
            {
                DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
                using (OleDbCommand command = DataConnector.GetNewCommand())
                {
                    command.CommandText = "Delete From idm_scheduler Where id_scheduler = ?";
                    command.Parameters.Add("@idScheduler", OleDbType.Integer).Value = IdScheduler;

                    DataConnector.ExecuteNonQuery(command);
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při mazání dat z tabulky idm_scheduler pro idScheduler = " + this.IdScheduler.ToString(), e);
            }
        }

        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            // The marker id means the row has never been inserted. GetIdentity runs the insert and
            // returns the new key, which becomes IdScheduler.
            if (this.IdScheduler == Defaults.DefaultInt)
            {
                try
                {
                    using (OleDbCommand command = cmdScheduler(DataConnector))
                    {
                        command.CommandText = "Insert Into idm_scheduler (id_zamestnanec, id_ais, id_aplikace, registr, je_async_fronta, posledni_dokonceni, chyba) Values (?, ?, ?, ?, ?, ?, ?)";
                        this.IdScheduler = DataConnector.GetIdentity(command);
                    }
                }
                catch (Exception e)
                {
                    throw new DataException("Vložení dat do tabulky idm_scheduler se nezdařilo.", e);
                }
            }
            else
            {
                try
                {
                    using (OleDbCommand command = cmdScheduler(DataConnector))
                    {
                        command.CommandText = "Update idm_scheduler Set id_zamestnanec = ?, id_ais = ?, id_aplikace = ?, registr = ?, je_async_fronta = ?, posledni_dokonceni = ?, chyba = ? Where id_scheduler = ?";
                        // Added after the seven values from cmdScheduler because it fills the last
                        // placeholder, the one in the Where clause.
                        command.Parameters.Add("@idScheduler", OleDbType.Integer).Value = IdScheduler;
                        DataConnector.ExecuteNonQuery(command);
                    }
                }
                catch (Exception e)
                {
                    throw new DataException("Aktualizace dat v tabulce idm_scheduler se nezdařila.", e);
                }
            }
            // Agendas are saved only after the scheduler, so that an insert has already assigned
            // the IdScheduler each agenda reads from its Scheduler. Reading the list here loads it
            // from the database if it has not been loaded yet.
            foreach (SchedulerAgenda schedulerAgenda in this.SchedulerAgendaSeznam)
            {
                schedulerAgenda.Ulozit();
            }
        }

        /// <summary>
        /// nastaví se schedulerům v registru vlastnost dokončení na null
        /// </summary>
        /// <param name="registr"></param>
        public static void ResetAllShedulersForRegister(enRegistr registr)
        {
            // Clears the completion time on every scheduler row for this register, across all AIS.
            // Scheduler objects already in memory keep their old PosledniDokonceni.
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = DataConnector.GetNewCommand())
            {
                command.CommandText = "update idm_scheduler set posledni_dokonceni = null where registr = ?";
                command.Parameters.Add("@registr", OleDbType.SmallInt).Value = (Int16)registr;
                DataConnector.ExecuteNonQuery(command);
            }
        }
    }

    /// <summary>
    /// List of all schedulers for one AIS, topped up with unsaved schedulers for registers that
    /// have none yet.
    /// </summary>
    public sealed class SchedulerSeznam : List<Scheduler>
    {
        /// <summary>
        /// Clears the list first, so calling it again does not duplicate rows. A query failure is
        /// wrapped in DataException.
        /// </summary>
        void naplnit(int idAis)

        {
            this.Clear();

            DataConnector _DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = _DataConnector.GetNewCommand())
            {
                command.CommandType = CommandType.Text;
                command.CommandText = "Select * from idm_scheduler Where id_ais = ?";
                command.Parameters.Add("@idAis", OleDbType.Integer).Value = idAis;
                try
                {
                    foreach (DataRow row in _DataConnector.GetData(command).Rows)
                    {
                        this.Add(new Scheduler(row));
                    }
                }
                catch (Exception e)
                {
                    throw new DataException("Chyba při načítání dat z tabulky idm_scheduler pro idAis = " + idAis.ToString(), e);
                }
            }
        }

        /// <summary>
        /// Starts from the four registers and removes each one that a loaded scheduler already
        /// covers; every register left gets a new scheduler. Example: with loaded schedulers for
        /// ROB and for a null Registr, REN, rozdilyAgenda and rozdilyCinnost remain, so three
        /// unsaved schedulers are added.
        /// </summary>
        void naplnitVse(Ais ais)

        {
            List<enRegistr> regList = new List<enRegistr>() { enRegistr.ROB, enRegistr.REN, enRegistr.rozdilyAgenda, enRegistr.rozdilyCinnost };

            foreach (Scheduler scheduler in this)

            {
                foreach (enRegistr reg in regList)
                {
                    if (reg == scheduler.Registr)
                    {
                        // The break right after Remove keeps the enumeration valid, because a List
                        // cannot be enumerated further once it has changed. It also means each
                        // scheduler removes at most one register.
                        regList.Remove(reg);
                        break;
                    }
                }
            }

            foreach (enRegistr reg in regList)
            {
                // A new scheduler keeps IdScheduler, IdZamestnanec and IdAplikace at the marker,
                // so JeNaplneno stays false until they are filled, and Ulozit will insert it.
                Scheduler scheduler = new Scheduler();
                scheduler.Ais = ais;
                scheduler.Registr = reg;
                this.Add(scheduler);
            }
        }

        /// <summary>
        /// naplnit must run first, because naplnitVse decides what to add from the schedulers
        /// already loaded.
        /// </summary>
        public SchedulerSeznam(Ais ais)

        {
            naplnit(ais.IdAis);
            naplnitVse(ais);
        }
    }

    /// <summary>
    /// One agenda and activity code pair with its change id, belonging to one Scheduler.
    /// </summary>
    public sealed class SchedulerAgenda
    {
        public Scheduler Scheduler
        {
            get;
            private set;
        }

        public int IdSchedulerAgenda { get; private set; }

        /// <summary>
        /// Read from the owner on every call, so once the owner has been inserted the agenda sees
        /// the new id.
        /// </summary>
        public int IdScheduler { get { return (Scheduler.IdScheduler); } }

        public long? ISZRZmenaId { get; set; }

        public string KodAgenda { get; set; }

        public string KodCinnosti { get; set; }

        /// <summary>
        /// Does not read id_scheduler; the Scheduler passed to the constructor supplies it.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdSchedulerAgenda = DAKonverze.ToInt32(row, "id_scheduler_agenda").Value;
            KodAgenda = DAKonverze.ToString(row, "kod_agenda");
            KodCinnosti = DAKonverze.ToString(row, "kod_cinnosti");
            ISZRZmenaId = DAKonverze.ToLong(row, "iszr_zmena_id");
        }

        /// <summary>
        /// Adds the values in the order of the Insert and Update texts; Ulozit appends the agenda
        /// id last, for the Where placeholder of the Update.
        /// </summary>
        private OleDbCommand cmdSchedulerAgenda(DataConnector DataConnector)
        {
            OleDbCommand command = DataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@idScheduler", OleDbType.Integer).Value = this.IdScheduler;
            command.Parameters.Add("@kodAgenda", OleDbType.VarChar, 16).Value = this.KodAgenda;
            command.Parameters.Add("@kodCinnosti", OleDbType.VarChar, 16).Value = this.KodCinnosti;
            command.Parameters.Add("@iszrZmenaID", OleDbType.BigInt).Value = ISZRZmenaId;

            return command;
        }

        /// <summary>
        /// Uloží SchedulerAgenda
        /// </summary>
        public void Ulozit()
        {
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            // The marker id selects an insert, and GetIdentity stores the new key; any other id
            // selects an update. Unlike Scheduler.Ulozit, this method does not wrap failures in
            // DataException.
            if (this.IdSchedulerAgenda == Defaults.DefaultInt)

            {
                using (OleDbCommand command = cmdSchedulerAgenda(DataConnector))
                {
                    command.CommandText = "Insert Into idm_scheduler_agenda (id_scheduler, kod_agenda, kod_cinnosti, iszr_zmena_id) Values (?, ?, ?, ?)";
                    IdSchedulerAgenda = DataConnector.GetIdentity(command);
                }
            }
            else
            {
                using (OleDbCommand command = cmdSchedulerAgenda(DataConnector))
                {
                    command.CommandText = "Update idm_scheduler_agenda Set id_scheduler = ?, kod_agenda = ?, kod_cinnosti = ?, iszr_zmena_id = ? Where id_scheduler_agenda = ?";
                    command.Parameters.Add("@idSchedulerAgenda", OleDbType.Integer).Value = IdSchedulerAgenda;
                    DataConnector.ExecuteNonQuery(command);
                }
            }
        }

        /// <summary>
        /// Smaže SchedulerAgenda
        /// </summary>
        public void Smazat()
        {
            // Deletes only this agenda row, by its own id.
            DataConnector DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = DataConnector.GetNewCommand())
            {
                command.CommandText = "Delete From idm_scheduler_agenda Where id_scheduler_agenda = ?";
                command.Parameters.Add("@idSchedulerAgenda", OleDbType.Integer).Value = IdSchedulerAgenda;

                DataConnector.ExecuteNonQuery(command);
            }
        }

        /// <summary>
        /// True only when both codes are non-blank; ISZRZmenaId is not checked.
        /// </summary>
        public bool JeNaplneno
        {
            get
            {
                bool jeNaplneno = true;
                if (String.IsNullOrWhiteSpace(this.KodAgenda)) jeNaplneno = false;
                if (String.IsNullOrWhiteSpace(this.KodCinnosti)) jeNaplneno = false;
                return (jeNaplneno);
            }
        }

        void initialize()

        {
            IdSchedulerAgenda = Defaults.DefaultInt;
        }

        /// <summary>
        /// Internal, so rows arrive only through SchedulerAgendaSeznam, which passes its own
        /// Scheduler.
        /// </summary>
        internal SchedulerAgenda(Scheduler scheduler, DataRow row)

        {
            initialize();
            this.Scheduler = scheduler;
            naplnit(row);
        }

        /// <summary>
        /// A new agenda starts with the marker id and is inserted on its first Ulozit.
        /// </summary>
        public SchedulerAgenda(Scheduler scheduler)
        {
            initialize();
            this.Scheduler = scheduler;
        }

    }


    public sealed class SchedulerAgendaSeznam : List<SchedulerAgenda>
    {
        public Scheduler Scheduler { get; private set; }

        /// <summary>
        /// Appends every agenda row for the scheduler's current IdScheduler without clearing the
        /// list first.
        /// </summary>
        void naplnit()

        {
            DataConnector _DataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            using (OleDbCommand command = _DataConnector.GetNewCommand())

            {
                command.CommandText = "Select * From idm_scheduler_agenda Where id_scheduler = ?";
                command.Parameters.Add("@idScheduler", OleDbType.Integer).Value = this.Scheduler.IdScheduler;
                foreach (DataRow row in _DataConnector.GetData(command).Rows)
                {
                    this.Add(new SchedulerAgenda(this.Scheduler, row));
                }
            }
        }

        /// <summary>
        /// pokud neexistuje, vraci null
        /// </summary>
        public SchedulerAgenda GetItemByKodAgenda(string kodAgenda)

        {
            SchedulerAgenda schedulerAgenda = null;
            foreach (SchedulerAgenda item in this)
            {
                // Uses ==, which compares ordinally and case-sensitively; when codes repeat, the
                // first match wins.
                if (item.KodAgenda == kodAgenda)
                {
                    schedulerAgenda = item;
                    break;
                }
            }
            return (schedulerAgenda);
        }

        /// <summary>
        /// Clears the list before reloading, so items are not duplicated. A reload after the
        /// scheduler's first insert queries with the new id instead of the marker.
        /// </summary>
        public void Obnovit()
        {
            this.Clear();
            naplnit();
        }

        /// <summary>
        /// Loads immediately, so constructing the list always queries the database.
        /// </summary>
        internal SchedulerAgendaSeznam(Scheduler scheduler)

        {
            this.Scheduler = scheduler;
            naplnit();
        }

    }
}
