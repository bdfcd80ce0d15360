/*
 * Holds one Fenix record from usr_fenix together with its database connection values from
 * usr_connect, and writes them back. Loading from a DataRow fills the fields directly, collects
 * the application types, and copies the connection values into both the fields and the pripojeniDb
 * snapshot before change tracking is switched on. After that, each setter that sees a real change
 * appends an AuditLog entry to a shared list. Ulozit compares the fields with the snapshot to
 * decide whether a usr_connect row must be found or created. It then updates usr_fenix, saves and
 * clears the audit list, and refreshes usr_common. UlozitNovyZaznam creates the record and
 * Zneplatnit retires it.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data;
using System.Data.OleDb;
using static Syvafen.Core.Defaults;
using Syvafen.Core.Business;
using Syvafen.Core.Helpers;
using DataException = Syvafen.Core.Exceptions.DataException;


namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Every write method first requires the SprApli function right on the active session, and
    /// reports its outcome through akceOk as well as by throwing DataException.
    /// </summary>
    public class Fenix2Fenix
    {

        #region Privátní členské proměnné

        /// <summary>
        /// Pending audit entries, filled by the setters once loading has finished. Ulozit writes
        /// and clears them, and ZmenaUdaju reports whether any are waiting.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        private string _connectstring = String.Empty;
        private bool _akceOk;
        private int _barva;
        private int _idConnect;
        private int _idFenix;
        private bool _isDefault;
        private int _kodAis;
        private string _nazev = String.Empty;
        private string _popis = String.Empty;
        private string _poznamka;
        /// <summary>
        /// False until FillObject has read the row; while it is false, the setters change values
        /// without auditing, so loaded values are not logged as edits.
        /// </summary>
        private bool _prvotniNaplneni;
        private short _stavHist;
        private bool _usefenixconnect;
        private string _currentLanguage = String.Empty;
        private string _dataSource = String.Empty;
        private string _userId = String.Empty;
        private string _password = String.Empty;
        private string _initialCatalog = String.Empty;
        private int _connectTimeout;
        private string _applicationName = String.Empty;
        private bool _zmenaUdaju;
        /// <summary>
        /// Reset to empty by FillObject and exposed read-only through Databaze.
        /// </summary>
        private string _databaze = String.Empty;
        private bool _zmenaNazevFenix;
        /// <summary>
        /// Application type codes for this record, one per Fenix2Aplikace returned at load, in the
        /// same order.
        /// </summary>
        private int[] _seznamTypuAplikaci;
        #endregion

        #region Properties

        public int[] SeznamTypuAplikaci
        {
            get
            {
                return _seznamTypuAplikaci;
            }
            set
            {
                _seznamTypuAplikaci = value;
            }
        }

        /// <summary>
        /// Vlastnost určující, zda při uložení 
        /// </summary>
        public bool ZmenaNazevFenix
        {
            // Reflects only the most recent Nazev assignment: assigning the same name again resets
            // it to false.
            get { return _zmenaNazevFenix; }
        }

        /// <summary>
        /// Vlastnost určující, zda byla provedena změna v některém z atributů
        /// Tuhle property je nutné povolat před voláním metody Uloz()
        /// </summary>        
        public bool ZmenaUdaju
        {
            // Becomes false again once Ulozit has written and cleared the audit list, so read it
            // before saving.
            get { return _auditChanges.Count > 0; }
        }

        public bool akceOk
        {
            get { return _akceOk; }
            set { _akceOk = value; }
        }

        public int Barva
        {
            get { return _barva; }
            set
            {
                // An unchanged value is ignored, so assigning the current value adds no audit
                // entry; the other setters follow the same rule.
                if (_barva != value)
                {
                    string hodnotaPuvodni = _barva.ToString();
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix
                                                                                , "Barva", _barva.ToString(), value.ToString()));
                    }

                    _barva = value;
                }
            }
        }

        public string ConnectString
        {
            get { return _connectstring; }
            set
            {
                // The comparison ignores case and surrounding spaces. Changing only the case, e.g.
                // from "Data Source=X" to "data source=x", keeps the old text and logs nothing. A
                // null value throws here.
                string hodnotaPuvodni = _connectstring.Trim().ToLower();
                string hodnotaNova = value.Trim().ToLower();

                if (hodnotaPuvodni != hodnotaNova)
                {
                    if (_prvotniNaplneni)
                    {
                        // The old and new text are both cut to their first 100 characters for the
                        // audit entry; the stored value stays whole.
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                            "řetězec připojení", String.IsNullOrEmpty(_connectstring) ? "" : (_connectstring.Length > 100 ? _connectstring.Substring(0, 100) : _connectstring),
                                                                                                         value.Length > 100 ? value.Substring(0, 100) : value));
                    }

                    _connectstring = value;
                }
            }
        }

        public int IdFenix
        {
            get { return _idFenix; }
            // Plain assignment with no audit entry. Entries created by the other setters use
            // whatever id is current at that moment.
            set { _idFenix = value; }
        }

        public int IdConnect
        {
            get { return _idConnect; }
            set
            {
                if (_idConnect != value)
                {
                    string hodnotaPuvodni = _idConnect.ToString();
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                                                                "Id connect", hodnotaPuvodni, value.ToString()));
                    }

                    _idConnect = value;
                }
            }
        }

        public bool IsDefault
        {
            get { return _isDefault; }
            set
            {
                if (_isDefault != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // Logged under enTrida.FenixSkupina, like the connection setters below,
                        // with the yes/no text "ano"/"ne".
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                               "Je defaultní", _isDefault ? "ano" : "ne", value ? "ano" : "ne"));
                    }

                    _isDefault = value;
                }
            }
        }

        public int KodAis
        {
            get { return _kodAis; }
            set
            {
                if (_kodAis != value)
                {
                    string hodnotaPuvodni = _kodAis.ToString();
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                                                                "Kód AIS", hodnotaPuvodni, value.ToString()));
                    }

                    _kodAis = value;
                }
            }
        }

        public string Nazev
        {
            get { return _nazev; }
            set
            {
                // The flag is cleared on every assignment and raised only when the name actually
                // differs.
                _zmenaNazevFenix = false;

                if (_nazev != value)
                {
                    _zmenaNazevFenix = true;
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                                                                "Název", _nazev, value));
                    }

                    _nazev = value;
                }
            }
        }

        public string Popis
        {
            get { return _popis; }
            set
            {
                // Unlike the other setters, the entry is added whether or not loading has
                // finished; before that point the old value is recorded as empty. Both sides are
                // cut to 100 characters, and a null value throws at Length.
                if (_popis != value)
                {
                    string hodnotaPuvodni = String.Empty;
                    string hodnotaNova = String.Empty;
                    if (_prvotniNaplneni)
                    {
                        hodnotaPuvodni = _popis.Length > 100 ? _popis.Substring(0, 100) : _popis;
                    }

                    hodnotaNova = value.Length > 100 ? value.Substring(0, 100) : value;
                    _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                                                            "Popis", hodnotaPuvodni, hodnotaNova));

                    _popis = value;
                }
            }
        }

        public string Poznamka
        {
            get { return _poznamka; }
            set
            {
                if (_poznamka != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.Fenix,
                            "Poznámka", _poznamka, value));
                    }

                    _poznamka = value;
                }
            }
        }

        public short StavHist
        {
            get { return _stavHist; }
            // Set without auditing; JeAktualnePlatny reads it.
            set { _stavHist = value; }
        }

        public bool UseFenixConnect
        {
            get { return _usefenixconnect; }
            set
            {
                if (_usefenixconnect != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                            "Používat společné parametry db připojení",
                            _usefenixconnect ? "ano" : "ne", value ? "ano" : "ne"));
                    }

                    _usefenixconnect = value;
                }
            }
        }

        public string CurrentLanguage
        {
            get { return _currentLanguage; }
            set
            {
                _currentLanguage = value;
            }
        }

        public string DataSource
        {
            get { return _dataSource; }
            set
            {
                if (_dataSource != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                                                               "SQL server", _dataSource.ToString(), value.ToString()));
                    }

                    _dataSource = value;
                }
            }
        }

        public string UserId
        {
            get { return _userId; }
            set
            {
                if (_userId != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                               "SQL login", _userId.ToString(), value.ToString()));
                    }

                    _userId = value;
                }
            }
        }

        public string Password
        {
            get { return _password; }
            set
            {
                if (_password != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // The audit entry masks both the old and the new password as ***, so only
                        // the fact of a change is logged.
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                                                              "Heslo", "***", "***"));
                    }

                    _password = value;
                }
            }
        }

        public string InitialCatalog
        {
            get { return _initialCatalog; }
            set
            {
                // Uses the same case-insensitive, space-trimmed comparison as ConnectString, so a
                // change in case alone is not stored; a null value throws.
                if (_initialCatalog.ToLower().Trim() != value.ToLower().Trim())
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                                           "Databáze", String.IsNullOrEmpty(_initialCatalog) ? "" :
                                        _initialCatalog.ToString(), value));
                    }

                    _initialCatalog = value;
                }
            }
        }

        public int ConnectTimeout
        {
            get { return _connectTimeout; }
            set
            {
                if (_connectTimeout != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                                                              "Timeout", _connectTimeout.ToString(), value.ToString()));
                    }

                    _connectTimeout = value;
                }
            }
        }

        public string ApplicationName
        {
            get { return _applicationName; }
            set
            {
                if (_applicationName != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idFenix, enTrida.FenixSkupina,
                                                               "Název aplikace", _applicationName.ToString(), value.ToString()));
                    }
                    _applicationName = value;
                }
            }
        }

        /// <summary>
        /// Vlastnost určující, zda je objekt stále platný. 
        /// Je použita v artiklu 8478 - nelze platně zneplatnit fenix, pokud existuje vazba na skupinu Fenixů
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // True only for the Platny state; any other history state, such as Historie,
                // counts as not valid.
                return _stavHist == (short)enStavHistorizace.Platny;
            }
        }

        public string Databaze
        {
            get
            {
                return _databaze;
            }
        }

        #endregion

        #region Veřejné metody

        /// <summary>
        /// Snapshot of the connection values as loaded. ZmenaUdajuPripojeniDatabaze compares the
        /// current fields against it to detect edits.
        /// </summary>
        public struct Pripojeni
        {
            public string dataSource;        //název SQL serveru
            public string userId;            //přihlašovací login
            public string password;          //přihlašovací heslo
            public string initialCatalog;    //databáze
            public int connectTimeout;       //timeout
            public string applicationName;   //název aplikace
        }

        /// <summary>
        /// Stays at its default (null strings, zero timeout) when no connection data was loaded. In
        /// that case every string field still holding String.Empty differs from the snapshot's
        /// null, so the connection counts as changed.
        /// </summary>
        public Pripojeni pripojeniDb;

        public Fenix2Fenix()
        {
            // DefaultInt marks an unsaved object: Ulozit and Zneplatnit refuse it, and
            // UlozitNovyZaznam replaces it with the new id.
            _idFenix = DefaultInt;
            _usefenixconnect = true;
        }

        public Fenix2Fenix(int id)
        {
        }
        #endregion

        public Fenix2Fenix(DataRow dr)
        {
            // Change tracking becomes active during this load, so later property assignments are
            // audited.
            FillObject(dr);
        }

        #region Vnitřní metody
        private void FillObject(DataRow dataRow)
        {
            // The fields are assigned directly rather than through the setters, so none of these
            // values produces an audit entry. Text columns are trimmed, and a DBNull in an integer
            // or bool column makes Convert throw.
            _idFenix = Convert.ToInt32(dataRow["id_fenix"]);
            _nazev = Convert.ToString(dataRow["nazev"]).Trim();
            _popis = Convert.ToString(dataRow["popis"]).Trim();
            _isDefault = Convert.ToBoolean(dataRow["is_default"]);
            _connectstring = Convert.ToString(dataRow["connectstring"]).Trim();
            _usefenixconnect = Convert.ToBoolean(dataRow["usefenixconnect"]);
            _idConnect = Convert.ToInt32(dataRow["id_connect"]);
            _barva = Convert.ToInt32(dataRow["barva"]);
            _kodAis = Convert.ToInt32(dataRow["kod_ais"]);
            _stavHist = Convert.ToInt16(dataRow["stav_hist"]);
            _poznamka = Convert.ToString(dataRow["pozn"]).Trim();

            List<Fenix2Aplikace> seznamAplikaci = new List<Fenix2Aplikace>();
            // Loads the application links for this id; only the Typ of each one is kept.
            seznamAplikaci = Fenix2AplikaceData.SeznamAplikaciProJedenFenix(_idFenix, false, null);

            // Resizing a null array allocates a new one, so the array length always equals the
            // number of applications, zero included.
            Array.Resize(ref _seznamTypuAplikaci, seznamAplikaci.Count);
            if (seznamAplikaci.Count > 0)
            {
                for (int i = 0; i < seznamAplikaci.Count; i++)
                {
                    Fenix2Aplikace aplikace = new Fenix2Aplikace();
                    aplikace = seznamAplikaci[i];
                    _seznamTypuAplikaci[i] = aplikace.Typ;
                }
            }

            // Reads usr_connect by _idConnect. When that read does not succeed, the connection
            // fields stay empty and pripojeniDb stays at its defaults.
            Fenix2UsrConnect connectData = new Fenix2UsrConnect(_idConnect);
            // Set before the connection values are copied. Those values go straight to the fields,
            // not through the setters, so they are still not audited.
            _prvotniNaplneni = true;

            if (connectData.akceOk == true)
            {
                _currentLanguage = connectData.currentLanguage;
                // Each value goes to both the field and the snapshot, so right after a successful
                // load ZmenaUdajuPripojeniDatabaze returns false.
                _dataSource = pripojeniDb.dataSource = connectData.dataSource;
                _userId = pripojeniDb.userId = connectData.userId;
                _password = pripojeniDb.password = connectData.password;
                _initialCatalog = pripojeniDb.initialCatalog = connectData.initialCatalog;
                _connectTimeout = pripojeniDb.connectTimeout = connectData.connectTimeout;
                _applicationName = pripojeniDb.applicationName = connectData.applicationName;
            }

            _databaze = "";
            if (!String.IsNullOrEmpty(_connectstring.Trim()))
            {
                // Every case-sensitive occurrence of False in the connect string is replaced by
                // True before parsing; the stored _connectstring is left unchanged.
                string vstupniRetezec = _connectstring.Replace("False", "True");
                System.Data.SqlClient.SqlConnection sc = null;
                try
                {
                    // The constructor only parses the string and opens nothing. A malformed string
                    // throws and is caught, leaving Databaze empty, and the object is disposed
                    // either way.
                    sc = new System.Data.SqlClient.SqlConnection(vstupniRetezec);
                }
                catch (Exception)
                {
                    _databaze = "";
                }
                finally
                {
                    if (sc != null) sc.Dispose();
                }
            }
        }

        /// <summary>
        /// Returns true at the first of the six connection values that differs from the loaded
        /// snapshot, checked in the order shown. Strings compare case-sensitively here, unlike in
        /// the InitialCatalog setter.
        /// </summary>
        private bool ZmenaUdajuPripojeniDatabaze()
        {
            bool vysledek = false;

            vysledek = (pripojeniDb.applicationName != _applicationName);
            if (!vysledek) vysledek = (pripojeniDb.connectTimeout != _connectTimeout);
            if (!vysledek) vysledek = (pripojeniDb.dataSource != _dataSource);
            if (!vysledek) vysledek = (pripojeniDb.initialCatalog != _initialCatalog);
            if (!vysledek) vysledek = (pripojeniDb.password != _password);
            if (!vysledek) vysledek = (pripojeniDb.userId != _userId);

            return vysledek;
        }

        /// <summary>
        /// Data a SQL příkazy pro uložení dat do tabulek
        /// </summary>
        public void Ulozit()
        {
            //SWITCH ROLI POUZE PRO SPRAVU APLI //////
            if (!Instance.ActiveSession.JeOpravnenProFunkci(enFunkce.SprApli))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            // Reset so that every failure path leaves akceOk false. The permission check above and
            // the id check below throw before the try, so their exceptions reach the caller
            // unwrapped.
            _akceOk = false;

            if (_idFenix == DefaultInt)
            {
                throw new Syvafen.Core.Exceptions.DataException("Identifikátor objektu Fenix nemá nastavenu hodnotu - objekt nelze uložit.");
            }

            try
            {
                // Starts as the loaded link and is replaced only when the connection values were
                // edited.
                int idConnect = _idConnect;

                #region pokud se liši od data v tabulce usr_connect, pak zapisuji novy zaznam
                if (ZmenaUdajuPripojeniDatabaze())
                {
                    Fenix2UsrConnect fenix2Usr = new Fenix2UsrConnect();
                    fenix2Usr.applicationName = _applicationName;
                    fenix2Usr.connectTimeout = _connectTimeout;
                    fenix2Usr.dataSource = _dataSource;
                    fenix2Usr.initialCatalog = _initialCatalog;
                    fenix2Usr.password = _password;
                    fenix2Usr.userId = _userId;

                    // Rows in usr_connect are shared by value. A positive id means a row with
                    // identical values already exists and is reused instead of inserting a
                    // duplicate.
                    Int32 idExistujicihoZaznamu = fenix2Usr.ExistujeZaznamPodleHodnot();

                    if (idExistujicihoZaznamu > 0)
                    {
                        idConnect = idExistujicihoZaznamu;
                    }
                    else
                    {
                        fenix2Usr.UlozitNovyZaznam();
                        if (fenix2Usr.akceOk == false)
                        {
                            // If inserting the connection row fails, nothing else is saved and
                            // akceOk stays false, without an exception.
                            return;
                        }
                        idConnect = fenix2Usr.IdConnect;
                    }
                }
                #endregion

                DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix4);
                OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // OleDb binds parameters by position, not by name, so this order must match the ?
                // placeholders in the UPDATE below. @idFenix comes last because it fills the WHERE
                // clause.
                cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = _nazev;
                cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = _popis;
                cmd.Parameters.Add("@isDefault", OleDbType.SmallInt).Value = _isDefault;
                cmd.Parameters.Add("@connectString", OleDbType.VarChar).Value = _connectstring;
                cmd.Parameters.Add("@useFenixConnect", OleDbType.SmallInt).Value = _usefenixconnect;
                cmd.Parameters.Add("@idConnect", OleDbType.Integer).Value = idConnect;
                cmd.Parameters.Add("@barva", OleDbType.Integer).Value = _barva;
                cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = _kodAis;
                cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = _idFenix;

                cmd.CommandText = "UPDATE usr_fenix SET nazev=?, popis=?, is_default=?, connectstring=?, usefenixconnect=?, id_connect=?, barva=?, kod_ais=? WHERE id_fenix=?";

                conn.ExecuteNonQuery(cmd);

                // Audit entries are written only after the UPDATE has run, then cleared so that
                // ZmenaUdaju turns false.
                foreach (AuditLog item in _auditChanges)
                {
                    item.Ulozit();
                }
                _auditChanges.Clear();

                // The matching usr_common row gets a new GUID and the current time. akceOk becomes
                // true only if loading and saving that row both succeed.
                Fenix2UsrCommon objUsrCommon = new Fenix2UsrCommon(_idFenix);
                if (objUsrCommon.akceOk == true)
                {
                    objUsrCommon.UidUnik = Guid.NewGuid();
                    objUsrCommon.Datum = DateTime.Now;
                    objUsrCommon.Ulozit();
                    if (objUsrCommon.akceOk == true)
                    {
                        _akceOk = true;
                    }
                }
            }
            catch (Exception e)
            {
                _akceOk = false;
                // Any exception inside the try, including those from the audit or usr_common
                // saves, is wrapped with the original as the inner exception.
                throw new Syvafen.Core.Exceptions.DataException("Chyba při ukládání změn dat do tabulky usr_fenix ", e);
            }
        }

        /// <summary>
        /// Data a SQL příkazy pro uložení dat jako nového záznamu do tabulek
        /// </summary>
        public void UlozitNovyZaznam()
        {
            //SWITCH ROLI POUZE PRO SPRAVU APLI //////
            if (!Instance.ActiveSession.JeOpravnenProFunkci(enFunkce.SprApli))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            _akceOk = false;

            try
            {
                #region ukládání do tabulky usr_connect

                // A new record has no previous link, so the connection row is always looked up by
                // value or inserted, never compared with the snapshot.
                int idConnect = 0;
                Fenix2UsrConnect fenix2Usr = new Fenix2UsrConnect();
                fenix2Usr.applicationName = _applicationName;
                fenix2Usr.connectTimeout = _connectTimeout;
                fenix2Usr.dataSource = _dataSource;
                fenix2Usr.initialCatalog = _initialCatalog;
                fenix2Usr.password = _password;
                fenix2Usr.userId = _userId;

                Int32 idExistujicihoZaznamu = fenix2Usr.ExistujeZaznamPodleHodnot();

                if (idExistujicihoZaznamu > 0)
                {
                    idConnect = idExistujicihoZaznamu;
                }
                else
                {
                    fenix2Usr.UlozitNovyZaznam();
                    if (fenix2Usr.akceOk == false)
                    {
                        return;
                    }
                    idConnect = fenix2Usr.IdConnect;
                }

                // Thrown inside the try, so it reaches the caller wrapped in the generic
                // DataException below.
                if (idConnect <= 0)
                {
                    throw new DataException("Nepodařilo se získat hodnotu identifikátoru z tabulky usr_connect. Objekt Fenix nelze uložit.");
                }
                #endregion

                #region usr_common

                // The usr_common row is created first because its generated Id becomes the
                // id_fenix of the new usr_fenix row.
                Fenix2UsrCommon objUsrCommon = new Fenix2UsrCommon();
                objUsrCommon.Ulozit();

                int idCommon = objUsrCommon.Id;
                if (objUsrCommon.akceOk == false)
                {
                    throw new DataException("Nepodařilo se uložit nový záznam do tabulky usr_common. Objekt Fenix nelze uložit.");
                }
                #endregion

                DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix4);
                OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // Positional binding: this order matches the column list of the INSERT, with the
                // id first.
                cmd.Parameters.Add("@idFenix", OleDbType.Integer).Value = idCommon;
                cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = _nazev;
                cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = _popis;
                cmd.Parameters.Add("@isDefault", OleDbType.SmallInt).Value = _isDefault;
                cmd.Parameters.Add("@connectString", OleDbType.VarChar).Value = _connectstring;
                cmd.Parameters.Add("@useFenixConnect", OleDbType.SmallInt).Value = _usefenixconnect;
                cmd.Parameters.Add("@idConnect", OleDbType.Integer).Value = idConnect;
                cmd.Parameters.Add("@barva", OleDbType.Integer).Value = _barva;
                cmd.Parameters.Add("@kodAis", OleDbType.Integer).Value = _kodAis;

                cmd.CommandText = "INSERT INTO usr_fenix (id_fenix, nazev, popis, is_default, connectstring, usefenixconnect, id_connect, barva, kod_ais) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)";

                #region Pokud je id_fenix = 0, znamená to, že právě vkládám nový objekt, id přebírám, a mohu do tabulek vložit nová data odkazující se na tento objekt
                conn.ExecuteNonQuery(cmd);

                // The object takes the new id only after the INSERT succeeds, so a failed insert
                // leaves it at its previous id, normally DefaultInt.
                _idFenix = idCommon;

                // Only this creation entry is saved here; entries already waiting in the audit
                // list are not written by this method.
                AuditLog audit = new AuditLog(idCommon, enTrida.Fenix, "Založení záznamu", "-", "-");
                audit.Ulozit();

                _akceOk = true;
                #endregion
            }
            catch (Exception e)
            {
                _akceOk = false;
                throw new DataException("Chyba při ukládání nového záznamu do tabulky usr_fenix ", e);
            }
        }

        /// <summary>
        /// Retires the record by setting its usr_common row to Historie with a new GUID and
        /// timestamp. The row is chosen by this object's _idFenix, and list queries limited to
        /// Platny then skip it.
        /// </summary>
        public void Zneplatnit(int idFenix)
        {
            _akceOk = false;
            //SWITCH ROLI POUZE PRO SPRAVU APLI //////
            if (!Instance.ActiveSession.JeOpravnenProFunkci(enFunkce.SprApli))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            // Runs after the permission check; both exceptions are thrown outside the try and are
            // not wrapped.
            if (_idFenix == DefaultInt)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chybná hodnota identifikátoru objektu Fenix, objekt nelze zneplatnit.");
            }

            try
            {
                Fenix2UsrCommon objUsrCommon = new Fenix2UsrCommon(_idFenix);
                objUsrCommon.UidUnik = Guid.NewGuid();
                objUsrCommon.StavHist = (int)enStavHistorizace.Historie;
                objUsrCommon.Datum = DateTime.Now;
                objUsrCommon.Ulozit();

                // The retirement is audited, and akceOk set, only when the usr_common save reports
                // success.
                if (objUsrCommon.akceOk == true)
                {
                    AuditLog audit = new AuditLog(IdFenix, enTrida.Fenix, "Zneplatnění záznamu", "-", "-");
                    audit.Ulozit();

                    _akceOk = true;
                }
            }
            catch (Exception e)
            {
                // Unlike in Ulozit, the catch does not reset akceOk, but it was already set to
                // false at the start.
                throw new Syvafen.Core.Exceptions.DataException("Chyba při zneplatnění objektu Fenix", e);
            }
        }



        #endregion
    }
}
