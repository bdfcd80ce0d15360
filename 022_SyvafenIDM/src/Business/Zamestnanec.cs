/*
 * Represents one employee record from the data layer and records a field-level audit entry for
 * each change made after loading. Each loading constructor fetches one row from ZamestnanecData by
 * id, credentials, login token or AD domain and login, and copies it through FillObject.
 * FillObject sets every property before it turns on the audit flag, so the load itself is not
 * logged. Property setters ignore equal values and append AuditLog entries to a pending list that
 * GetPendingAuditChanges returns. Static methods return employee tables and lists, and instance
 * methods query access, agenda and role data keyed by IdZamestnanec. ZmenitUdaje and ZmenitLogin
 * write to the database directly and save their own audit entry.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.OleDb;

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Business;
using Syvafen.IDM.Data;
using Syvafen.IDM.AD;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// An instance built with the parameterless constructor keeps Defaults.DefaultInt as its id and
    /// never audits changes, because only FillObject sets _prvotniNaplneni.
    /// </summary>
    public class Zamestnanec : IZamestnanec
    {
        
        #region Konstruktory
       
        public Zamestnanec()
        {
        }

        /// <summary>
        /// If no row matches the id, the object stays empty and Exists() returns false.
        /// </summary>
        public Zamestnanec(int employeeId)
        {
            ZamestnanecData employeeData = new ZamestnanecData();
            DataRow employeeRow = employeeData.FindById(employeeId);
            if (employeeRow != null)
                FillObject(employeeRow);
        }

        public Zamestnanec(string usrLogin, string usrHeslo)
        {
            ZamestnanecData employeeData = new ZamestnanecData();
            DataRow employeeRow = employeeData.FindByUserCrendtials(usrLogin, usrHeslo);
            if (employeeRow != null)
                FillObject(employeeRow);
        }

        /// <summary>
        /// A token without an employee id returns before any query, which leaves an empty object
        /// whose Exists() is false.
        /// </summary>
        public Zamestnanec(PrihlasovaciToken loginToken)
        {
            if (!loginToken.IdZamestnanec.HasValue)
            {
                return;
            }

            ZamestnanecData employeeData = new ZamestnanecData();
            DataRow employeeRow = employeeData.FindById(loginToken.IdZamestnanec.Value);
            if (employeeRow != null)
                FillObject(employeeRow);
        }

        public Zamestnanec(IActiveDirectoryUser activeDirectoryUser)
        {
            ZamestnanecData employeeData = new ZamestnanecData();
            DataRow employeeRow = employeeData.FindByDomainLogin(activeDirectoryUser.Domena, activeDirectoryUser.Login);
            if (employeeRow != null)
                FillObject(employeeRow);
        }

        /// <summary>
        /// No null check is made here, so a null row throws when FillObject indexes it. The row
        /// must contain every column FillObject reads.
        /// </summary>
        public Zamestnanec(DataRow dataRow)
        {
            FillObject(dataRow);
        }
        #endregion
        #region Atributy

        /// <summary>
        /// The sentinel value marks an object not loaded from the database, and Exists() compares
        /// against it.
        /// </summary>
        private int _idZamestnanec = Defaults.DefaultInt;
        /// <summary>
        /// Audit entries queued by setters after the load. Nothing in this class clears or saves
        /// them.
        /// </summary>
        private readonly List<AuditLog> _auditChanges = new();
        /// <summary>
        /// Used by the Heslo getter to decrypt and by ZmenitUdaje to encrypt before writing.
        /// </summary>
        private readonly Crypto _crypt = new();

        #endregion Atributy

        #region Vlastnosti

        public int IdZamestnanec
        {
            get => _idZamestnanec;
            set => _idZamestnanec = value;
        }

        private string _jmeno;

        public string Jmeno
        {
            get => _jmeno;
            // Every audited setter here follows the same pattern: an equal value returns early
            // with no entry, and an AuditLog with old and new values is queued only once the
            // object has been loaded.
            set
            {
                if (_jmeno == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamJmeno, _jmeno, value));
                }

                _jmeno = value;
            }
        }

        private string _prijmeni;

        public string Prijmeni
        {
            get => _prijmeni;
            set
            {
                if (_prijmeni == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamPrijmeni, _prijmeni, value));
                }

                _prijmeni = value;
            }
        }

        private string _osobniCislo;

        public string OsobniCislo
        {
            get => _osobniCislo;
            set
            {
                if (_osobniCislo == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamOsobniCislo, _osobniCislo, value));
                }

                _osobniCislo = value;
            }
        }
        /// <summary>
        /// Null parts interpolate as empty, so Jmeno "X" with a null Prijmeni gives "X " with a
        /// trailing space.
        /// </summary>
        public string CeleJmeno => $"{_jmeno} {_prijmeni}";

        private DateTime? _datumNarozeni;

        public DateTime? DatumNarozeni
        {
            get => _datumNarozeni;
            set
            {
                if (_datumNarozeni == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    // The old date is logged as a short date, or null when unset, and the new
                    // value with its full ToString() form.
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamDatumNar, _datumNarozeni == null ? null : _datumNarozeni.Value.ToShortDateString(), value.ToString()));
                }

                _datumNarozeni = value;
            }
        }

        private string _login;

        public string Login
        {
            get => _login;
            set
            {
                if (_login == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamLogin, _login, value));
                }

                _login = value;
            }
        }

        private string _heslo;

        public string Heslo
        {
            // _heslo holds the stored (encrypted) text, and the getter decrypts it on each read;
            // null or empty gives "". The setter stores the assigned value as is, without
            // encrypting it.
            get => string.IsNullOrEmpty(_heslo) ? "" : _crypt.Decrypt(_heslo);
            set
            {
                if (_heslo == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    // Both old and new values are logged as "-" so that no password text reaches
                    // the audit.
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamHeslo, "-", "-"));
                }

                _heslo= value;
            }
        }

        /// <summary>
        /// Exposes the stored value without decrypting it.
        /// </summary>
        public string HesloCrypted => _heslo;

        private bool _jeExterni;

        /// <summary>
        /// The backing field is a plain bool, so the getter never returns null.
        /// </summary>
        public bool? JeExterni
        {
            get => _jeExterni;
            set
            {
                if (_jeExterni == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamJeExterni, Convert.ToString(_jeExterni), Convert.ToString(value)));
                }

                // A null assignment leaves the stored flag unchanged.
                if (value == null)
                {
                    return;
                }

                _jeExterni = Convert.ToBoolean(value);
            }
        }

        private DateTime? _nastup;

        public DateTime? Nastup
        {
            get => _nastup;
            set
            {
                if (_nastup == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamNastup, _nastup == null ? null : _nastup.Value.ToShortDateString(), value.ToString()));
                }

                _nastup = value;
            }
        }

        private DateTime? _vystup;

        public DateTime? Vystup
        {
            get => _vystup;
            set
            {
                if (_vystup == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamVystup, _vystup == null ? null : _vystup.Value.ToShortDateString(), value.ToString()));
                }

                _vystup = value;
            }
        }

        private string _lokalita;

        public string Lokalita
        {
            get => _lokalita;
            set
            {
                if (_lokalita == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamLokalita, _lokalita, value));
                }

                _lokalita = value;
            }
        }

        private string _mail;

        public string Mail
        {
            get => _mail;
            set
            {
                if (_mail == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamMail, _mail, value));
                }

                _mail = value;
            }
        }

        private string _telefon;

        public string Telefon
        {
            get => _telefon;
            set
            {
                if (_telefon == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamTelefon, _telefon, value));
                }

                _telefon = value;
            }
        }

        /// <summary>
        /// Účet zaměstnance v Active Directory (doména a login)
        /// </summary>
        public IActiveDirectoryUser ADUzivatel { get; set; }

        private DateTime? _platnostOd;

        public DateTime? PlatnostOd
        {
            get => _platnostOd;
            set
            {
                // A null value is replaced by the current server date, which costs a server call
                // each time null is assigned. A row with an empty platnost_od therefore takes the
                // server time at load.
                DateTime serverTime = value ?? DataConnector.GetInstance().getServerDate();

                if (_platnostOd == serverTime)
                {
                    return;
                }

                // An entry is queued only when a previous date existed, so the first value set
                // after the load is not logged.
                if (_prvotniNaplneni && _platnostOd != null)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), serverTime.ToString()));
                }

                _platnostOd = serverTime;
            }
        }

        private DateTime? _platnostDo;

        public DateTime? PlatnostDo
        {
            get => _platnostDo;
            set
            {
                // A null value becomes Defaults.DefaultDatetime, so after any assignment this
                // property is never null.
                DateTime platnostDo = value ?? Defaults.DefaultDatetime;
                if (_platnostDo == platnostDo)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailPlatnostDo, _platnostDo == null ? null : _platnostDo.Value.ToShortDateString(), platnostDo.ToString()));
                }

                _platnostDo = platnostDo;
            }
        }

        private string _duvodOd;

        public string DuvodOd
        {
            get => _duvodOd;
            set
            {
                if (_duvodOd == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailDuvodOd, _duvodOd, value));
                }

                _duvodOd = value;
            }
        }

        private string _duvodDo;

        public string DuvodDo
        {
            get => _duvodDo;
            set
            {
                if (_duvodDo == value)
                {
                    return;
                }

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailDuvodDo, _duvodDo, value));
                }

                _duvodDo = value;
            }
        }
        /// <summary>
        /// Zjišťuje, zda je zaměstnanec k aktuálnímu datu serveru platný
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                DateTime serverDate = DataConnector.GetInstance().getServerDate();
                // Both bounds are inclusive. Because comparisons with a null DateTime? are false,
                // an unset PlatnostOd or PlatnostDo makes the employee not valid.
                return PlatnostOd <= serverDate && PlatnostDo >= serverDate;
            }
        }

        #endregion Vlastnosti

        #region Metody policek (external wrappers)

        /// <summary>
        /// Zjišťuje, zda již dané entita existuje
        /// </summary>
        /// <returns></returns>
        public bool Exists()
        {
            // Depends only on the id, so an object filled from a row counts as existing whatever
            // its validity dates are.
            return _idZamestnanec != Defaults.DefaultInt;
        }

        #endregion Metody policek (external wrappers)

        #region Metody třídy

        #region Metody obsahující transakce / ConnectionScope

        /// <summary>
        /// Vrací DataTable s výpisem všech uživatelů v systému, 
        /// a to jak platných, tak neplatných
        /// </summary>
        public static DataTable GetDataTableOfAllEmployees()
        {
            var zamestnanecData = new ZamestnanecData();
            DataTable dtAktivni = zamestnanecData.FindActiveEmployees();
            DataTable dtNeaktivni = zamestnanecData.FindInactiveEmployees();
            // Rows of the inactive table are merged into the active table's instance, and that
            // instance is returned holding both sets.
            dtAktivni.Merge(dtNeaktivni);
            return dtAktivni;
        }

        public static DataTable GetDataTableOfActiveEmployees()
        {
            var zamestnanecData = new ZamestnanecData();
            return zamestnanecData.FindActiveEmployees();
        }

        #endregion Metody obsahující transakce / ConnectionScope

        #region Metody bez transakci

        public static List<Zamestnanec> GetListOfAllEmployees()
        {
            var employeeData = new ZamestnanecData();
            return employeeData.FindListAllEmployees();
        }

        public static List<Zamestnanec> GetListOfActiveEmployees()
        {
            var zamestnanecData = new ZamestnanecData();
            return zamestnanecData.FindListActiveEmployees();
        }

        public static List<Zamestnanec> GetListEmployeesByAisId(int aisId)
        {
            var zamestnanecData = new ZamestnanecData();
            return zamestnanecData.FindListEmployeesByAisId(aisId);
        }

        internal List<AuditLog> GetPendingAuditChanges()
        {
            // Returns the live list rather than a copy, so a caller's changes affect this object's
            // pending entries.
            return _auditChanges;
        }

        private void FillObject(DataRow dataRow)
        {
            // The id is written to the field and not through a setter. Convert.ToInt32 throws on a
            // DBNull id.
            _idZamestnanec = Convert.ToInt32(dataRow["id_zamestnanec"]);
            Jmeno = DAKonverze.ToString(dataRow["jmeno"]);
            Prijmeni = DAKonverze.ToString(dataRow["prijmeni"]);
            OsobniCislo = DAKonverze.ToString(dataRow["osobni_cislo"]);
            Login = DAKonverze.ToString(dataRow["login"]);
            // The password column is passed through unchanged, so _heslo keeps the stored
            // encrypted form that the getter later decrypts.
            Heslo = DAKonverze.ToString(dataRow["password"]);
            JeExterni = DAKonverze.ToBoolean(dataRow["je_externi"]);
            Nastup = DAKonverze.ToDateTime(dataRow["nastup"]);
            Vystup = DAKonverze.ToDateTime(dataRow["vystup"]);
            Lokalita = DAKonverze.ToString(dataRow["lokalita"]);
            Mail = DAKonverze.ToString(dataRow["email"]);
            Telefon = DAKonverze.ToString(dataRow["telefon"]);
            DatumNarozeni = DAKonverze.ToDateTime(dataRow["datum_narozeni"]);
            // These setters turn null columns into the server date and Defaults.DefaultDatetime
            // respectively.
            PlatnostOd = DAKonverze.ToDateTime(dataRow["platnost_od"]);
            PlatnostDo = DAKonverze.ToDateTime(dataRow["platnost_do"]);
            DuvodOd = DAKonverze.ToString(dataRow["duvod_od"]);
            DuvodDo = DAKonverze.ToString(dataRow["duvod_do"]);
            ADUzivatel = new ActiveDirectoryUser(DAKonverze.ToString(dataRow["domena"]), DAKonverze.ToString(dataRow["ad_login"]));
            // Set last so that none of the assignments above queue audit entries. From here on,
            // each changed setter value is queued.
            _prvotniNaplneni = true;
        }

        /// <summary>
        /// Příznak, že byl objekt naplněn z databáze (další změny se auditují)
        /// </summary>
        private bool _prvotniNaplneni;

        /// <summary>
        /// Zjišťuje, zda má zaměstnanec platný přístup do AIS
        /// </summary>
        /// <param name="id">ID AIS</param>
        /// <returns></returns>
        public bool GetUserAccessToAis(int id)
        {
            var uzivatelData = new UzivatelData();
            return uzivatelData.GetValidAccess(IdZamestnanec, id);
        }

        public List<Uzivatel> GetUserActiveAccesses()
        {
            var userData = new UzivatelData();
            // The query is keyed by IdZamestnanec, so an unloaded object queries with the default
            // id.
            return userData.FindActiveEmployeeAccesses(IdZamestnanec);
        }

        public List<Uzivatel> GetUserAllAccesses()
        {
            var userData = new UzivatelData();
            return userData.FindAllEmployeeAccesses(IdZamestnanec);
        }

        /// <summary>
        /// Zjistí, je-li zaměsntanec přiřazen k agendě v aktuálním AIS pomocí rolí
        /// </summary>
        /// <param name="agenda">kód agendy</param>
        /// <param name="cinnost">kód role</param>
        /// <param name="kodAis">kód aktuálního AIS</param>
        /// <param name="idEmployee">ID zakmaměstance</param>
        /// <returns>true - pokud je zaměstnanec prirazen na zadanou agendu a roli, false - pokud neni</returns>
        public static bool HasEmployeeAccessToAgenda(string agenda, string cinnost, int kodAis, int idEmployee)
        {
            // If no employee matches idEmployee, the id stays at its default and the access
            // lookups run with that value.
            Zamestnanec activeEmployee = new(idEmployee);
            // Only the first agenda link whose AIS code and agenda code both match is used. Any
            // later matches are never checked.
            AgendaUzivatel userInAgenda = activeEmployee.GetEmployeeAccessesToAgendas().Find(agendaUziv => (agendaUziv.Uzivatel.Ais.KodAis == kodAis) && (agendaUziv.Agenda.Kod == agenda));
            if (userInAgenda != null)
            {
                var linkTableData = new AgendaUzivatelData();
                var userRoleData = new UzivatelRoleData();
                // Loads the roles of the access found above, and the result is true if any role's
                // Cinnost.Kod equals cinnost.
                List<UzivatelRole> accessProfile = userRoleData.GetSpecificUserAccessToRoles(userInAgenda.IdUzivatel);
                return accessProfile.Exists(uzivRole => uzivRole.Cinnost.Kod == cinnost);
            }
            return false;
        }

        public List<AgendaUzivatel> GetEmployeeAccessesToAgendas()
        {
            List<AgendaUzivatel> result = new();
            var linkDataAgendaUser = new AgendaUzivatelData();
            // Runs one agenda query per active access and concatenates the results in access
            // order.
            List<Uzivatel> activeEmployeeAccesses = GetUserActiveAccesses();
            foreach (Uzivatel item in activeEmployeeAccesses)
            {
                result.AddRange(linkDataAgendaUser.GetSpecificUserAccessToAgendas(item.IdUzivatel));
            }
            return result;
        }

        /// <summary>
        /// Returns null when the employee has no active access to the given AIS.
        /// </summary>
        public Uzivatel GetEmployeeUserAccess(int idAis) => GetUserActiveAccesses().FirstOrDefault(uzivatel => uzivatel.IdAIS == idAis);

        public override string ToString()
        {
            return $"{Jmeno} {Prijmeni}";
        }
        #endregion Metody bez transakci

        #endregion Metody třídy

        #region Metody se zápisem přihlašovacích údajů a zastaralé metody

        public void ZmenitUdaje(string login, string heslo)
        {
            // Either value empty makes the method return without writing or auditing anything.
            if (String.IsNullOrEmpty(heslo) || String.IsNullOrEmpty(login))
            {
                return;
            }

            DataConnector connection = DataConnector.GetInstance();

            // Heslo do databáze ulož zakryptovaně
            heslo = _crypt.Crypt(heslo);

            // Going through the property queues a pending audit entry when the object was loaded
            // and the login changes, in addition to the entry saved below.
            Login = login;

            OleDbCommand command = connection.GetNewCommand();
            command.CommandType = CommandType.Text;
            // OleDb binds ? placeholders by position, so the parameters must be added in the same
            // order as they appear in the SQL text.
            command.Parameters.Add("@login", OleDbType.VarChar).Value = Login;
            command.Parameters.Add("@password", OleDbType.VarChar).Value = heslo;
            command.Parameters.Add("@zamestnanecId", OleDbType.Integer).Value = _idZamestnanec;
            command.CommandText = "UPDATE idm_zamestnanec SET login=?, password=? WHERE id_zamestnanec=?";
            connection.ExecuteNonQuery(command);

            // Saved immediately with "-" values, apart from the pending list.
            AuditLog auditLog = new(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamHeslo, "-", "-");
            auditLog.Ulozit();
        }

        public void ZmenitLogin(string login)
        {

            // An empty login returns without writing.
            if (String.IsNullOrEmpty(login))
            {
                return;
            }

            DataConnector connection = DataConnector.GetInstance();
            Login = login;

            OleDbCommand command = connection.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@login", OleDbType.VarChar).Value = Login;
            command.Parameters.Add("@zamestnanecId", OleDbType.Integer).Value = _idZamestnanec;
            command.CommandText = "UPDATE idm_zamestnanec SET login=? WHERE id_zamestnanec=?";
            connection.ExecuteNonQuery(command);

            // This saved entry records "-" values. The old and new login appear only in the
            // pending entry queued by the Login setter.
            AuditLog auditLog = new(_idZamestnanec, enTrida.Zamestnanec, Properties.Resources.DetailZamLogin, "-", "-");
            auditLog.Ulozit();
        }
        
        /// <summary>
        /// DEPRECATED - metoda je zachována pouze z důvodu zpětné kompatibility
        /// </summary>
        [Obsolete("Nepoužívat - změna názvu, metoda nahrazena metodou Exists()")]
        public bool Existuje()
        {
            return Exists();
        }

        /// <summary>
        /// DEPRECATED - metoda se přesouvá do třídy ZamestnanecData, 
        /// jelikož by se měla třídě Zamestnanec přiřadit roze "dumb"
        /// </summary>
        [Obsolete("Nepoužívat - zrodit třídu ZamestnanecData a použít metodu Save() odtamtud")]
        public void Ulozit()
        {
            var zamestnanecData = new ZamestnanecData();
            // The method takes the object by ref, and this cannot be passed by ref in a class, so
            // a local copy of the reference is passed. Any reassignment of it is discarded.
            Zamestnanec zamestnanec = this;
            zamestnanecData.Save(ref zamestnanec);
        }

        /// <summary>
        /// DEPRECATED - metoda se přesouvá do třídy ZamestnanecData, 
        /// jelikož by se měla třídě Zamestnanec přiřadit roze "dumb"
        /// </summary>
        [Obsolete("Nepoužívat - zrodit třídu ZamestnanecData a použít metodu Disable() odtamtud")]
        public void Zneplatnit()
        {
            var zamestnanecData = new ZamestnanecData();
            Zamestnanec zamestnanec = this;
            zamestnanecData.Disable(ref zamestnanec);
        }

        /// <summary>
        /// DEPRECATED - metoda se přesouvá do třídy ZamestnanecData, 
        /// jelikož by se měla třídě Zamestnanec přiřadit roze "dumb"
        /// </summary>
        [Obsolete("Nepoužívat - zrodit třídu ZamestnanecData a použít metodu Delete() odtamtud")]
        public void Smazat()
        {
            var zamestnanecData = new ZamestnanecData();
            Zamestnanec zamestnanec = this;
            zamestnanecData.Delete(ref zamestnanec);
        }

        /// <summary>
        /// DEPRECATED - metoda je zachována pouze z důvodu zpětné kompatibility
        /// </summary>
        [Obsolete("Nepoužívat - změna názvu, metoda nahrazena metodou GetUserAccessToAis(int)")]
        public bool ZjistiUzivateluvPristup(int idAis)
        {
            return GetUserAccessToAis(idAis);
        }

        /// <summary>
        /// DEPRECATED - metoda je zachována pouze z důvodu zpětné kompatibility
        /// </summary>
        [Obsolete("Nepoužívat - změna názvu, metoda nahrazena metodou GetUserActiveAccesses() a GetUserAllAccesses()")]
        public List<Uzivatel> DejPristupyZamestnance(bool zobrazitNeplatneZaznamy)
        {
            // true selects all accesses, including invalid records, and false selects only active
            // ones.
            if (zobrazitNeplatneZaznamy) return GetUserAllAccesses();
            return GetUserActiveAccesses();
        }

        #endregion
    }
}
