/*
 * Holds one application record from the usr_aplikace table. It loads the record from a DataRow and
 * writes it back by INSERT, UPDATE or invalidation. Audited property setters queue AuditLog
 * entries in _auditChanges, mostly only after FillObject has marked the object as loaded. Ulozit
 * writes that queue after its UPDATE succeeds. Both save methods require permission function 402
 * in the active session and report success in akceOk. When fenix.UseFenixConnect is false, they
 * first create or save the linked Fenix2UsrConnect record. New records take their id from a
 * freshly saved Fenix2UsrCommon record, and Zneplatnit changes only that common record, not the
 * usr_aplikace row.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Collections.Generic;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Business;
using Syvafen.Core.Collections;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data.ASIM;
using Syvafen.IDM.Data.Fenix2Ext;
using Syvafen.IDM.Data.SubjektExtInterface;
using Syvafen.IDM.Login;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Data
{
    public class Fenix2Aplikace
    {
        #region Protected member
        protected Int16 _dbClient = 0;
        protected Int32 _idAplikace = 0;
        protected Int32 _idConnect = 0;
        protected Int32 _idFenix = 0;
        protected Boolean _denyPriority = false;
        protected Boolean _isAllowDoplnekDeny = false;
        protected Boolean _isDenyDoplnekAllow = false;
        protected Boolean _isUndefinedDeny = false;
        protected Int32 _typ = 0;
        protected String _connectString = String.Empty;
        protected String _kodAgendy = String.Empty;
        protected String _kodAplikace = String.Empty;
        protected String _nazev = String.Empty;
        protected String _popis = String.Empty;
        #endregion

        #region Private member
        private String _typNazev = String.Empty;
        private Fenix2UsrConnect _aplikaceConnect = null;
        private Fenix2Fenix _fenixDetail = null;
        private List<Fenix2SubjektAplikace> _uzivatelAplikace = null;
        private Int16 _stavHist = 0;
        /// <summary>
        /// Only FillObject sets this, and only when the connect record built from id_connect
        /// reports akceOk, so objects made by the other constructors keep it false.
        /// </summary>
        private Boolean _prvotniNaplneni = false; /// ucel: predejit vzniku zaznamu v AuditLog, kdy plni se parametry pri inicializaci     
        private Boolean _akceOk = false;
        /// <summary>
        /// Pending audit entries from property setters. Only Ulozit saves and clears them;
        /// UlozitNovyZaznam leaves them untouched.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();
        #endregion

        #region Public properties
        public List<Fenix2SubjektAplikace> UzivatelAplikace
        {
            get { return _uzivatelAplikace; }
            set { _uzivatelAplikace = value; }
        }

        // prozatim pouze LookUp všech aktualních fenixů
        public Fenix2Fenix FenixDetail
        {
            get
            {
                return _fenixDetail;
            }
            set
            {
                _fenixDetail = value;
            }
        }

        public String ConnectString
        {
            get
            {
                return _connectString;
            }
            set
            {
                if (_connectString != value)
                {
                    String vstupniHodnota = String.Empty;
                    String noveHodnotaOrez = String.Empty;

                    // The old value is filled in only after FillObject has run and stays empty
                    // before that. Unlike most setters here, the entry itself is queued whether or
                    // not the object was loaded.
                    if (_prvotniNaplneni)
                    {
                        vstupniHodnota = (_connectString.Length > 100) ? _connectString.Substring(0, 100) : _connectString;
                    }

                    // Both sides of the audit entry are cut to 100 characters: a 250-character
                    // string is logged as its first 100 characters, while the field still receives
                    // the full value.
                    noveHodnotaOrez = (value.Length > 100) ? value.Substring(0, 100) : value;
                    _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Připojovací řetězec", vstupniHodnota, noveHodnotaOrez));
                    _connectString = value;
                }
            }
        }

        public Int16 DbClient
        {
            get
            {
                return _dbClient;
            }
            set
            {
                // Assigning the value already held queues nothing, so setting a property to what
                // it already holds leaves no audit trace.
                if (_dbClient != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // Each entry captures _idAplikace at the moment it is queued, so it
                        // carries the id the object has then, not the id at save time.
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "DB klient", _dbClient.ToString(), value.ToString()));
                    }

                    _dbClient = value;
                }
            }
        }

        public Boolean DenyPriority
        {
            get
            {
                return _denyPriority;
            }
            set
            {
                if (_denyPriority != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Odepřít má vyšší prioritu než Povolit", _denyPriority.ToString(), value.ToString()));
                    }

                    _denyPriority = value;
                }
            }
        }

        public Int32 IdAplikace
        {
            get
            {
                return _idAplikace;
            }
            // The id is not audited, and it is the key that every queued audit entry is tagged
            // with.
            set
            {
                _idAplikace = value;
            }
        }

        public Int32 IdConnect
        {
            get
            {
                return _idConnect;
            }
            set
            {
                if (_idConnect != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Id Connect", _idConnect.ToString(), value.ToString()));
                    }

                    _idConnect = value;
                }
            }
        }

        /// <summary>
        /// The value is loaded from id_fenix. Neither save method reads it; both store the IdFenix
        /// of the Fenix2Fenix passed to them instead.
        /// </summary>
        public Int32 IdFenix
        {
            get
            {
                return _idFenix;
            }
            set
            {
                _idFenix = value;
            }
        }

        public Boolean IsAllowDoplnekDeny
        {
            get
            {
                return _isAllowDoplnekDeny;
            }
            set
            {
                if (_isAllowDoplnekDeny != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Doplň. interval k Povolit s podmínkou je Odepřít", _isAllowDoplnekDeny.ToString(), value.ToString()));
                    }

                    _isAllowDoplnekDeny = value;
                }
            }
        }

        public Boolean IsDenyDoplnekAllow
        {
            get
            {
                return _isDenyDoplnekAllow;
            }
            set
            {
                if (_isDenyDoplnekAllow != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Doplň. interval k Odepřít s podmínkou je Povolit", _isDenyDoplnekAllow.ToString(), value.ToString()));
                    }

                    _isDenyDoplnekAllow = value;
                }
            }
        }

        public Boolean IsUndefinedDeny
        {
            get
            {
                return _isUndefinedDeny;
            }
            set
            {
                if (_isUndefinedDeny != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "U nenadefinovaných oprávnění odepřít přístup", _isUndefinedDeny.ToString(), value.ToString()));
                    }

                    _isUndefinedDeny = value;
                }
            }
        }

        public String KodAgendy
        {
            get
            {
                return _kodAgendy;
            }
            set
            {
                if (_kodAgendy != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Kód agendy", _kodAgendy, value));
                    }

                    _kodAgendy = value;
                }
            }
        }

        public String KodAplikace
        {
            get
            {
                return _kodAplikace;
            }
            set
            {
                if (_kodAplikace != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Kód aplikace", _kodAplikace, value));
                    }

                    _kodAplikace = value;
                }
            }
        }

        public String Nazev
        {
            get
            {
                return _nazev;
            }
            set
            {
                if (_nazev != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Název", _nazev, value));
                    }

                    _nazev = value;
                }
            }
        }

        public String Popis
        {
            get
            {
                return _popis;
            }
            set
            {
                if (_popis != value)
                {
                    String vstupniHodnota = String.Empty;
                    String noveHodnotaOrez = String.Empty;

                    // Same rule as ConnectString: the old value appears only once the object is
                    // loaded, the entry is queued either way, and both values are capped at 100
                    // characters.
                    if (_prvotniNaplneni)
                    {
                        vstupniHodnota = (_popis.Length > 100) ? _popis.Substring(0, 100) : _popis;
                    }

                    noveHodnotaOrez = (value.Length > 100) ? value.Substring(0, 100) : value;
                    _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Popis", vstupniHodnota, noveHodnotaOrez));
                    _popis = value;
                }
            }
        }

        public Int32 Typ
        {
            get
            {
                return _typ;
            }
            set
            {
                if (_typ != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.UsrAplikace, "Typ", _typ.ToString(), value.ToString()));
                    }

                    _typ = value;
                }
            }
        }

        // pomocný zapouzdřující objekt
        public Fenix2UsrConnect AplikaceConnect
        {
            get
            {
                return _aplikaceConnect;
            }
            set
            {
                _aplikaceConnect = value;
            }
        }

        public String TypNazev
        {
            get
            {
                return _typNazev;
            }
            set
            {
                _typNazev = value;
            }
        }

        /// <summary>
        /// Result of the last save or invalidation. Each of those methods resets it to false first
        /// and sets it true only at the end of a successful path.
        /// </summary>
        public Boolean akceOk
        {
            get
            {
                return _akceOk;
            }
            set
            {
                _akceOk = value;
            }
        }

        public Int16 StavHist
        {
            get
            {
                return _stavHist;
            }
            set
            {
                _stavHist = value;
            }
        }

        public Boolean JeAktualnePlatny
        {
            get
            {
                // True only when StavHist equals 3. Zneplatnit writes StavHist 2 to the common
                // record, while this object's own StavHist changes only through its setter or
                // FillObject.
                return (_stavHist == 3) ? true : false;
            }
        }
        #endregion

        #region Constructors
        public Fenix2Aplikace()
        {
            // Defaults.DefaultInt marks an unsaved object: UlozitNovyZaznam then allocates a new
            // id, and Zneplatnit refuses to run.
            _idAplikace = Defaults.DefaultInt;
            _aplikaceConnect = new Fenix2UsrConnect();
        }

        public Fenix2Aplikace(Fenix2Fenix fenix)
        {
            _idAplikace = Defaults.DefaultInt;
            _aplikaceConnect = new Fenix2UsrConnect();
            _fenixDetail = fenix;
        }

        public Fenix2Aplikace(Int32 id)
        {
        }

        public Fenix2Aplikace(DataRow dr)
        {
            FillObject(dr);
        }
        #endregion

        #region Protected methods
        /// <summary>
        /// Naplnění atributů objektu
        /// </summary>
        /// <param name="dR">Záznam dat</param>
        protected void FillObject(DataRow dR)
        {
            // Fields are assigned directly rather than through the setters, so loading queues no
            // audit entries. Convert.ToString turns a DBNull column into an empty string, while
            // the numeric and boolean conversions throw on DBNull.
            _idAplikace = Convert.ToInt32(dR["id_apl"]);
            _nazev = Convert.ToString(dR["nazev"]);
            _connectString = Convert.ToString(dR["connectstring"]);
            _idFenix = Convert.ToInt32(dR["id_fenix"]);
            _popis = Convert.ToString(dR["popis"]);
            // typ is converted to Int16 and widened into the Int32 field, so a stored value
            // outside the Int16 range throws OverflowException.
            _typ = Convert.ToInt16(dR["typ"]);
            _denyPriority = Convert.ToBoolean(dR["denypriority"]);
            _isUndefinedDeny = Convert.ToBoolean(dR["isundefineddeny"]);
            _isAllowDoplnekDeny = Convert.ToBoolean(dR["isallowdoplnekdeny"]);
            _isDenyDoplnekAllow = Convert.ToBoolean(dR["isdenydoplnekallow"]);
            _dbClient = Convert.ToInt16(dR["db_client"]);
            _idConnect = Convert.ToInt32(dR["id_connect"]);
            _kodAplikace = Convert.ToString(dR["kod_aplikace"]);
            _kodAgendy = Convert.ToString(dR["kod_agendy"]);
            _typNazev = Convert.ToString(dR["typ_nazev"]);
            _stavHist = Convert.ToInt16(dR["stav_hist"]);
            // The connect helper is rebuilt from the loaded id, and its akceOk decides below
            // whether audit tracking is switched on.
            _aplikaceConnect = new Fenix2UsrConnect(_idConnect);

            // The subject list for this Fenix id and application id is reloaded on every row load.
            _uzivatelAplikace = Fenix2SubjektAplikaceData.SeznamSubjektuAplikace(_idFenix, _idAplikace, null);

            // If the connect record did not load, _prvotniNaplneni stays false and later changes,
            // apart from ConnectString and Popis, are not audited.
            if (_aplikaceConnect.akceOk)
            {
                _prvotniNaplneni = true;
            }


        }
        #endregion

        #region Public methods

        /// <summary>
        /// Uložení nových dat o aplikaci do databáze
        /// </summary>
        public Int32 UlozitNovyZaznam(Fenix2Fenix fenix)
        {
            // Returns the new id, or 0 when nothing was inserted. Any exception, including the
            // permission refusal thrown inside the try, is rethrown as a DataException about
            // usr_aplikace.
            _akceOk = false;
            Int32 idNovaAplikace = 0;
            try
            {
                //Oprávnění#402
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    idNovaAplikace = 0;
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix);
                OleDbCommand command = connector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Stays -1 unless a new connect record is created below. That value is what goes
                // into id_connect and is then copied to _idConnect.
                Int32 tmpIdConnect = -1;
                Int32 tmpIdAplikace = _idAplikace;
                Int32 tmpIdFenix = fenix.IdFenix;

                // A new connect record is made only when the Fenix does not use its own connection
                // and this connect has no id yet. A failure there returns 0 without throwing,
                // before any common record or usr_aplikace row is written.
                if (fenix.UseFenixConnect == false && _aplikaceConnect.IdConnect == Defaults.DefaultInt)
                {
                    _aplikaceConnect.UlozitNovyZaznam();
                    if ((_aplikaceConnect.akceOk == false))
                    {
                        return 0;
                    }
                    else
                    {
                        tmpIdConnect = _aplikaceConnect.IdConnect;
                    }
                }

                // A default id means a new record, so a Fenix2UsrCommon row is saved first and its
                // Id becomes the application id. An existing id is reused as is.
                if (_idAplikace == Defaults.DefaultInt)
                {
                    Fenix2UsrCommon common = new Fenix2UsrCommon();
                    common.Pozn = "";
                    common.Ulozit();
                    tmpIdAplikace = common.Id;
                }

                // A non-positive id skips the INSERT and returns 0 with akceOk still false.
                if (tmpIdAplikace > 0)
                {
                    //Lookup parametru
                    command.Parameters.Add("@aplikaceId", OleDbType.Integer).Value = tmpIdAplikace;
                    // OleDb binds the ? placeholders by position and ignores these names, so the
                    // Add calls must keep the INSERT column order, starting with the id added just
                    // above.
                    command.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev.Trim();
                    command.Parameters.Add("@connectstring", OleDbType.VarChar).Value = ConnectString.Trim();
                    command.Parameters.Add("@id_fenix", OleDbType.Integer).Value = tmpIdFenix;
                    command.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis.Trim();
                    command.Parameters.Add("@typ", OleDbType.Integer).Value = Typ;
                    command.Parameters.Add("@denypriority", OleDbType.SmallInt).Value = DenyPriority;
                    command.Parameters.Add("@isundefineddeny", OleDbType.SmallInt).Value = IsUndefinedDeny;
                    command.Parameters.Add("@isallowdoplnekdeny", OleDbType.SmallInt).Value = IsAllowDoplnekDeny;
                    command.Parameters.Add("@isdenydoplnekallow", OleDbType.SmallInt).Value = IsDenyDoplnekAllow;
                    command.Parameters.Add("@db_client", OleDbType.SmallInt).Value = DbClient;
                    command.Parameters.Add("@id_connect", OleDbType.Integer).Value = tmpIdConnect;
                    command.Parameters.Add("@kod_aplikace", OleDbType.VarChar).Value = KodAplikace.Trim();
                    command.Parameters.Add("@kod_agendy", OleDbType.VarChar).Value = KodAgendy.Trim();

                    //Příkaz
                    command.CommandText = "INSERT INTO usr_aplikace " +
                                            "(id_apl, nazev, connectstring, id_fenix, popis, typ, denypriority, " +
                                            "isundefineddeny, isallowdoplnekdeny, " +
                                            " isdenydoplnekallow, db_client, id_connect, kod_aplikace, kod_agendy) " +
                                            "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                    connector.ExecuteNonQuery(command);

                    // Object state changes only after the INSERT returns, so a failed insert
                    // leaves _idAplikace and _idConnect as they were.
                    idNovaAplikace = _idAplikace = tmpIdAplikace;
                    _idConnect = tmpIdConnect;
                    _akceOk = true;

                    // Only this creation entry is written here. Entries queued in _auditChanges
                    // stay pending.
                    AuditLog log = new AuditLog(tmpIdAplikace, enTrida.UsrAplikace, "Založení záznamu", "-", "-");
                    log.Ulozit();
                }
                else
                {
                    idNovaAplikace = 0;
                }
            }
            catch (Exception ex)
            {
                _akceOk = false;
                throw new DataException("Chyba při ukládání dat do tabulky usr_aplikace ", ex);
            }

            return idNovaAplikace;
        }

        /// <summary>
        /// Uložení dat o aplikaci do databáze
        /// </summary>
        public Boolean Ulozit(Fenix2Fenix fenix)
        {
            // Returns true after a successful UPDATE and false only when saving or creating the
            // connect record fails. Every other failure, including missing permission 402, is
            // rethrown as a DataException.
            _akceOk = false;
            try
            {
                //Oprávnění#402
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector connector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix);
                OleDbCommand command = connector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // Starts as the loaded id_connect, which is written back unchanged when the Fenix
                // uses its own connection.
                Int32 tmpIdConnect = _idConnect;
                Int32 tmpIdFenix = fenix.IdFenix;

                // An existing connect record is saved first. If that fails, the method returns
                // before the UPDATE with akceOk false and the queued audit entries kept.
                if ((fenix.UseFenixConnect == false) && (_aplikaceConnect.IdConnect > 0))
                {
                    _aplikaceConnect.Ulozit();
                    if ((_aplikaceConnect.akceOk == false))
                    {
                        return false;
                    }
                }

                // Without a connect id, a new connect record is created and its returned id
                // replaces tmpIdConnect for the UPDATE.
                if (fenix.UseFenixConnect == false && _aplikaceConnect.IdConnect <= 0)
                {
                    tmpIdConnect = _aplikaceConnect.UlozitNovyZaznam();
                    if ((_aplikaceConnect.akceOk == false))
                    {
                        tmpIdConnect = _aplikaceConnect.IdConnect;
                        return false;
                    }
                }

                //Lookup parametru
                command.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev.Trim();
                command.Parameters.Add("@connectstring", OleDbType.VarChar).Value = ConnectString.Trim();
                command.Parameters.Add("@id_fenix", OleDbType.Integer).Value = tmpIdFenix;
                command.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis.Trim();
                command.Parameters.Add("@typ", OleDbType.Integer).Value = Typ;
                command.Parameters.Add("@denypriority", OleDbType.SmallInt).Value = DenyPriority;
                command.Parameters.Add("@isundefineddeny", OleDbType.SmallInt).Value = IsUndefinedDeny;
                command.Parameters.Add("@isallowdoplnekdeny", OleDbType.SmallInt).Value = IsAllowDoplnekDeny;
                command.Parameters.Add("@isdenydoplnekallow", OleDbType.SmallInt).Value = IsDenyDoplnekAllow;
                command.Parameters.Add("@db_client", OleDbType.SmallInt).Value = DbClient;
                command.Parameters.Add("@id_connect", OleDbType.Integer).Value = tmpIdConnect;
                command.Parameters.Add("@kod_aplikace", OleDbType.VarChar).Value = KodAplikace.Trim();
                command.Parameters.Add("@kod_agendy", OleDbType.VarChar).Value = KodAgendy.Trim();

                // The id is added last because OleDb matches parameters by position: it fills the
                // final ? in WHERE id_apl=?, after the SET parameters in their listed order.
                command.Parameters.Add("@aplikaceId", OleDbType.Integer).Value = IdAplikace;

                //Příkaz
                command.CommandText = "UPDATE usr_aplikace " +
                                        "SET nazev=?, connectstring=?, id_fenix=?, popis=?, typ=?, " +
                                        "denypriority=?, isundefineddeny=?, isallowdoplnekdeny=?, " +
                                        " isdenydoplnekallow=?, db_client=?, id_connect=?, " +
                                        "kod_aplikace=?, kod_agendy=? " +
                                        "WHERE id_apl=?";

                connector.ExecuteNonQuery(command);
                // Only after the UPDATE succeeds does the object take on the connect id that was
                // written.
                _idConnect = tmpIdConnect;

                // Audit entries are written only after the UPDATE succeeds. The list is then
                // cleared, so a second Ulozit on the same object does not write them again.
                foreach (AuditLog e in _auditChanges)
                {
                    e.Ulozit();
                }
                _auditChanges.Clear();

                _akceOk = true;
            }
            catch (Exception ex)
            {
                _akceOk = false;
                throw new DataException("Chyba při ukládání změn do tabulky usr_aplikace ", ex);
            }

            return true;
        }

        public void Zneplatnit(Int32 idAplikace)
         {
            // The permission and id checks sit outside the try, so their DataExceptions reach the
            // caller unwrapped. The record invalidated is the one identified by _idAplikace.
            _akceOk = false;
            //Oprávnění#402
            if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(402))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }
            #region Obecny kod
            // An object that was never saved still holds Defaults.DefaultInt as its id, and it is
            // refused here.
            if (_idAplikace == Defaults.DefaultInt)
            {
                throw new DataException("Chybná hodnota identifikátoru objektu Fenix, objekt nelze zneplatnit.");
            }
            try
            {
                // Invalidation rewrites the common record for this id with a fresh GUID, StavHist
                // 2 and the current time. The usr_aplikace row itself is not changed.
                Fenix2UsrCommon common = new Fenix2UsrCommon(_idAplikace)
                {
                    UidUnik = Guid.NewGuid(),
                    StavHist = 2,
                    Datum = DateTime.Now,
                };

                common.Ulozit();
                // If the common record was not saved, no audit entry is written and akceOk stays
                // false, with no exception raised.
                if (common.akceOk)
                {
                    AuditLog log = new AuditLog(_idAplikace, enTrida.UsrAplikace, "Zneplatnění záznamu", "-", "-");
                    log.Ulozit();
                    _akceOk = true;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při zneplatnění aplikace Fenix", ex);
            }     
            #endregion 
         }
        #endregion
    }
}
