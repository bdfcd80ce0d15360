/*
 * Holds one Fenix2 user row (usr_uziv) and writes it back through the Fenix2 record helper
 * classes. FillObject loads a row and then turns on change tracking, after which each property
 * setter queues an AuditLog entry that Ulozit writes after its UPDATE. UlozitNovyZaznam inserts a
 * usr_uziv row; for an unsaved instance it first creates the usr_common and usr_opravsubj rows.
 * Ulozit (when a note is set) and Zneplatnit create history records in usr_common, move
 * _idUzivatel to the new record's id and call UlozitNovyZaznam with the previous id. The group
 * methods add or close membership records and keep the loaded id array in step. Each saving and
 * group method reports its outcome through akceOk.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data.Libraries.Fenix;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Datová třída pro práci s uživatelem Fenix2
    /// </summary>
    public class FenixIIUzivatel
    {
        /// <summary>
        /// Stays false until FillObject has assigned every column, so loading queues no audit
        /// entries. FillObject is called only from constructors. Objects built with the
        /// parameterless constructor, or by the login constructor when no user is found, therefore
        /// never start tracking.
        /// </summary>
        private bool _prvotniNaplneni;
        /// <summary>
        /// Pending field changes. Ulozit writes every entry here and then clears the list, so a
        /// second save of the same instance writes only later changes.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        #region Members

        #region PRIVATE MEMBERS

        /// <summary>
        /// Defaults.DefaultInt means the user has no usr_common record yet. In that case
        /// UlozitNovyZaznam creates the usr_common and usr_opravsubj rows before inserting
        /// usr_uziv. Ulozit and Zneplatnit set this field to the id of the history record they
        /// create.
        /// </summary>
        private int _idUzivatel = Defaults.DefaultInt;
		private string _prijmeni;
		private string _jmeno;
        private string _login;
        private string _heslo;
        private string _idmLogin;
        private string _idmHeslo;
		private string _domena;
		private bool _adAutentizace;
        private string _poznamka;
        private bool _autologon;
        private bool _disabled;

        private short _stavHist;
        private Guid? _uidUzivatel;
        private string _poznamkaStara = null;
        /// <summary>
        /// Null until FillObject loads the groups. The group methods update it only when it is
        /// non-null, so an instance loaded without groups still holds null after adding or removing
        /// a membership.
        /// </summary>
        private int[] _seznamIdSkupinUzivatele;
		/// <summary>
		/// Each saving and group method sets this to false first and to true only at the end of its
		/// success path. A step that fails without throwing therefore leaves it false.
		/// </summary>
		private bool _akceOk;

		#endregion

		#endregion

		#region PUBLIC PROPERTIES

        public int IdUzivatel
		{
			get { return _idUzivatel; }
			set { _idUzivatel = value; }
		}

		public short StavHist
		{
			get { return _stavHist; }
			set { _stavHist = value; }
		}

		public string Prijmeni
		{
			get { return _prijmeni; }
			set 
            {
                // Each setter follows one pattern. Assigning an equal value queues nothing. A
                // different value queues the old and new value together with the id held at that
                // moment. Example: after 'A' is loaded, setting 'A' records nothing, and setting
                // 'B' queues ('Příjmení', 'A', 'B').
                if (_prijmeni != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Příjmení", _prijmeni, value));

                    _prijmeni = value; 
                }
            }
		}

		public string Jmeno
		{
			get { return _jmeno; }
            set 
            {
                if (_jmeno != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Jméno", _jmeno, value));

                    _jmeno = value; 
                }
            }
		}

		public string Login
		{
			get { return _login; }
            set 
            {
                if (_login != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Login", _login, value));

                    _login = value; 
                }
            }
		}

		public string Heslo
		{
			get { return _heslo; }
            set 
            {
                if (_heslo != value)
                {
                    // Both the old and new value are logged as '***', so this entry shows that the
                    // password changed but not its text.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Heslo", "***", "***"));

                    _heslo = value; 
                }
            }
        }

        public string IdmLogin
        {
            get { return _idmLogin; }
            set
            {
                if (_idmLogin != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "IDM login", _idmLogin, value));

                    _idmLogin = value;
                }
            }
        }

        public string IdmHeslo
        {
            get { return _idmHeslo; }
            set
            {
                if (_idmHeslo != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "IDM heslo", "***", "***"));

                    _idmHeslo = value;
                }
            }
        }

		public string Domena
		{
			get { return _domena; }
            set 
            {
                if (_domena != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Doména", _domena, value));

                    _domena = value; 
                }
            }
		}

		public bool AdAutentizace
		{
			get { return _adAutentizace; }
            set 
            {
                if (_adAutentizace != value)
                {
                    // Boolean flags are logged as 'ano' or 'ne'. Autologon and Disabled use the
                    // same form.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "AD Autentizace", _adAutentizace ? "ano" : "ne", value ? "ano" : "ne"));

                    _adAutentizace = value; 
                }
            }
        }

        /// <summary>
        /// Zda je nastaveno automatické přihlašování
        /// </summary>
        public bool Autologon
        {
            get { return _autologon; }
            set
            {
                if (_autologon != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Autologon", _autologon ? "ano" : "ne", value ? "ano" : "ne"));

                    _autologon = value;
                }
            }
        }

        /// <summary>
        /// Zda je účet zablokován
        /// </summary>
        public bool Disabled
        {
            get { return _disabled; }
            set
            {
                if (_disabled != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Účet zablokován", _disabled ? "ano" : "ne", value ? "ano" : "ne"));

                    _disabled = value;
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
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.TR_USR_UZIV, "Poznámka", _poznamka, value));

                    _poznamka = value; 
                }
            }
		}

		/// <summary>
		/// Vrací, zda uživatel je aktualně platný (SRO_STATUSHIST == 3). 
		/// </summary>
		public bool JeAktualnePlatny
		{
			get { return _stavHist == (short) enUsrStavHist.iah_stav_Actual; }
		}

		public bool JeDomenovePrihlasovani
		{
			// Needs _domena to be non-null. FillObject leaves a trimmed string here, because
			// Convert.ToString turns DBNull into an empty string. An instance from the
			// parameterless constructor holds null until Domena is set. A domain made only of
			// spaces counts as no domain.
			get { return _domena.Trim() != string.Empty; }
		}

		public Guid? UidUzivatel
		{
			get { return _uidUzivatel; }
			set { _uidUzivatel = value; }
		}

		public int[] seznamIdSkupinUzivatele
		{
			get { return _seznamIdSkupinUzivatele; }
			set { _seznamIdSkupinUzivatele = value; }
		}

		/// <summary>
		/// Pokud v datové třídě došlo k chybě, je nastaveno na FALSE.
		/// </summary>
		public bool akceOk
		{
			get { return _akceOk; }
			set { _akceOk = value; }
		}

        public bool ZmenaUdaju
        {
            // True while queued changes are waiting. Ulozit clears the queue after writing it, so
            // this turns false after a successful UPDATE.
            get { return _auditChanges.Count > 0; }
        }

		#endregion

        #region CONSTRUCTORS

        /// <summary>
        /// Vytvoření nové instance bez parametrů
        /// </summary>
        public FenixIIUzivatel()
        {
            _idUzivatel = Defaults.DefaultInt;
        }

        /// <summary>
        /// Vytvoření instance se zadaným loginem uživatele
        /// </summary>
        /// <param name="login"></param>
        public FenixIIUzivatel(string login)
        {
            // _akceOk is set to true first and drops to false only when no user with this login is
            // found. A found row is loaded together with its groups, because FillObject defaults
            // nacistSkupinyUzivatele to true.
            _idUzivatel = Defaults.DefaultInt;
            _akceOk = true;

            var uzivatel = FenixIIUzivatelData.HledatUzivatelePodleHodnotyLogin(login, false);

            if (uzivatel != null)
            {
                FillObject(uzivatel);
            }
            else
            {
                akceOk = false;
            }
        }

        /// <summary>
        /// Vytvoření instance z předaného datového řádku
        /// </summary>
        public FenixIIUzivatel(System.Data.DataRow dr, bool nacistSkupinyUzivatele)
        {
            // Leaves _akceOk at its default of false; only the login constructor sets it.
            FillObject(dr, nacistSkupinyUzivatele);
        } 

        #endregion

        /// <summary>
        /// Naplnění objektu z DataRow
        /// </summary>
        /// <param name="dataRow"></param>
        private void FillObject(System.Data.DataRow dataRow, bool nacistSkupinyUzivatele = true)
        {
            // Assigning through the setters queues nothing here, because tracking is still off.
            // Every string column is trimmed. Every column except uid must exist in the row, or
            // the DataRow indexer throws.
            IdUzivatel = Convert.ToInt32(dataRow["id_uziv"]);
            Prijmeni = Convert.ToString(dataRow["prijmeni"]).Trim();
            Jmeno = Convert.ToString(dataRow["jmeno"]).Trim();
            Login = Convert.ToString(dataRow["login"]).Trim();
			Heslo = Convert.ToString(dataRow["heslo"]).Trim();
			Domena = Convert.ToString(dataRow["domena"]).Trim();
            IdmLogin = Convert.ToString(dataRow["login_idm"]).Trim();
            IdmHeslo = Convert.ToString(dataRow["heslo_idm"]).Trim();
            AdAutentizace = Convert.ToBoolean(dataRow["ad_autent"]);
            StavHist = Convert.ToInt16(dataRow["stav_hist"]);
            Poznamka = Convert.ToString(dataRow["pozn"]).Trim();
            Autologon = Convert.ToBoolean(dataRow["autologon"]);
            Disabled = Convert.ToBoolean(dataRow["disabled"]);

            // UID se do tabulky dostal v pozdější verzi aplikace
            if (dataRow.Table.Columns["uid"] != null)
            {
                this.UidUzivatel = DAKonverze.ToGUID(dataRow["uid"]);
            }

            // Tracking must turn on only after all the assignments above. If it turned on earlier,
            // every loaded value would be queued as a change and ZmenaUdaju would be true straight
            // after loading.
            this._prvotniNaplneni = true;

            /* Naplnění instance uživatele skupinami do kterých je uživatel zařazen, parametr v 
            teré se zjišťuje, zda se mají načítat skupiny uživatele, je nastaven na false
            za účelem optimalizace */
            if (nacistSkupinyUzivatele)
            {
                List<FenixIISkupina> seznamSkupin = new List<FenixIISkupina>();
                seznamSkupin = FenixIIUzivatelData.SeznamSkupinUzivatele(this._idUzivatel, false);

                // Array.Resize on a null array creates a new one. A user with no groups therefore
                // ends up with an empty array rather than null, and the group methods can still
                // update it. Ids are copied in the order SeznamSkupinUzivatele returns them.
                Array.Resize(ref this._seznamIdSkupinUzivatele, seznamSkupin.Count);
                if (seznamSkupin.Count > 0)
                    for (int ii = 0; ii < seznamSkupin.Count; ii++)
                    {
                        FenixIISkupina skupina = new FenixIISkupina();
                        skupina = seznamSkupin[ii];
                        this._seznamIdSkupinUzivatele[ii] = skupina.IdSkupina;
                    }
            }
        }

        #region UKLÁDÁNÍ

        /// <summary>
        /// Inserts a usr_uziv row and returns its id. It returns 0 when no positive id could be
        /// obtained or the opravsubj step did not report success. idUzivatele is the id whose
        /// existing login may be reused: if the login already belongs to id 57, passing 57 gets
        /// past the check and any other value fails it. Every exception, including the permission
        /// and duplicate-login ones thrown here, comes out wrapped in a DataException with a
        /// general message, with the specific error as the inner exception.
        /// </summary>
        public int UlozitNovyZaznam(int idUzivatele)
        {
            _akceOk = false;

            int idNovyUzivatel = 0;

            try
            {
                if (!Instance.ActiveSession.JeOpravnenProFunkci(enOpravneniSub.uzivateleEditaceLupa))
                {
                    idNovyUzivatel = 0;
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                var loginExistujeIdUziv = FenixIIUzivatelData.ExistujeLoginUzivateleFenix2(Login.Trim(), false);

                if (loginExistujeIdUziv > 0 && loginExistujeIdUziv != idUzivatele)
                {
                    idNovyUzivatel = 0;
                    throw new DataException("V aplikaci Fenix .NET už existuje uživatel se stejným loginem.");
                }

                var connector = DataConnector.GetInstance(enUloziste.ulFenixII);
                System.Data.OleDb.OleDbCommand command = connector.GetNewCommand();
                command.CommandType = System.Data.CommandType.Text;

                // For an unsaved user, a usr_common row is created first and its id becomes the
                // usr_uziv id. Otherwise the current _idUzivatel is used; Ulozit and Zneplatnit
                // set it to a newly created usr_common id before calling.
                Int32 idOpravSubj = this._idUzivatel;
                if (_idUzivatel == Defaults.DefaultInt)
                {
                    // založit záznam v usr_common a získat jeho Id
                    var fenix2UsrCommon = new Fenix2UsrCommon
                                              {
                                                  Pozn = _poznamka
                                              };
                    fenix2UsrCommon.Ulozit();
                    idOpravSubj = fenix2UsrCommon.Id;

                }

                // pokud získání Id proběhlo v pořádku, pokračuj v práci
                if (idOpravSubj > 0)
                {
                    // ## Založení/modifikace záznamu v usr_opravsuubj
                    // tato tabulka odkazuje na usr_common a slouží k napojení na oprávnění
                    // uživatele nebo skupiny uživatelů

                    Fenix2UsrOpravSubj fenix2UsrOpravSubj = new Fenix2UsrOpravSubj();

                    // jedná se o novou instanci uživatele nebo o existující záznam?
                    if (_idUzivatel == Defaults.DefaultInt)
                    {
                        // nová instance
                        fenix2UsrOpravSubj.IdOpravSubj = idOpravSubj;
                        fenix2UsrOpravSubj.popisSubj = this._poznamka;

                        fenix2UsrOpravSubj.UlozitNovy();
                    }

                    // For an existing id this method writes no opravsubj row. Both callers in this
                    // class write that row for the new id before calling.
                    if (fenix2UsrOpravSubj.akceOk)
                    {

                        #region naplnění parametrů

                        // OleDb binds '?' placeholders by position and ignores the names, so the
                        // order of these Add calls must match the column list of the INSERT below.
                        command.Parameters.Add("@uzivatelId", System.Data.OleDb.OleDbType.Integer).Value = idOpravSubj;
                        command.Parameters.Add("@adAutentizace", System.Data.OleDb.OleDbType.SmallInt).Value = AdAutentizace;
                        command.Parameters.Add("@domena", System.Data.OleDb.OleDbType.VarChar).Value = Domena;
                        command.Parameters.Add("@jmeno", System.Data.OleDb.OleDbType.VarChar).Value = Jmeno;
                        command.Parameters.Add("@prijmeni", System.Data.OleDb.OleDbType.VarChar).Value = Prijmeni;
                        command.Parameters.Add("@login", System.Data.OleDb.OleDbType.VarChar).Value = Login;
                        command.Parameters.Add("@heslo", System.Data.OleDb.OleDbType.VarChar).Value = Heslo;
                        command.Parameters.Add("@idmLogin", System.Data.OleDb.OleDbType.VarChar).Value = IdmLogin;
                        command.Parameters.Add("@idmHeslo", System.Data.OleDb.OleDbType.VarChar).Value = IdmHeslo;
                        command.Parameters.Add("@autologon", System.Data.OleDb.OleDbType.SmallInt).Value = Autologon;
                        command.Parameters.Add("@disabled", System.Data.OleDb.OleDbType.SmallInt).Value = Disabled;

                        #endregion

                        command.CommandText =
                            "INSERT INTO usr_uziv (id_uziv, ad_autent, domena, jmeno, prijmeni, login, heslo, login_idm, heslo_idm, autologon, disabled) " +
                            "Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                        connector.ExecuteNonQuery(command);
                        // Only this creation entry is written here; queued field changes are left
                        // for Ulozit.
                        new AuditLog(idOpravSubj, enTrida.TR_USR_UZIV, "Založení záznamu", "-", "-").Ulozit();

                        _akceOk = true;
                        idNovyUzivatel = idOpravSubj;
                    }

                }
                else
                {
                    idNovyUzivatel = 0;
                }

            }
            catch (Exception exc)
            {
                _akceOk = false;
                throw new DataException("Chyba při ukládání dat do tabulky uživatelů ", exc);
            }

            return idNovyUzivatel;
        }

        /// <summary>
        /// Writes every field to the usr_uziv row of _idUzivatel, then writes the queued audit
        /// entries. When a note is present it also builds a history copy: a new usr_common record,
        /// plus matching usr_opravsubj and usr_uziv rows under the new id, after which _idUzivatel
        /// holds that new id. Errors come out wrapped in a DataException. The early returns leave
        /// _akceOk false without throwing.
        /// </summary>
        public void Ulozit()
        {
            _akceOk = false;

            try
            {
                if (!Instance.ActiveSession.JeOpravnenProFunkci(enOpravneniSub.uzivateleEditaceLupa))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                var connector = DataConnector.GetInstance(enUloziste.ulFenixII);
                System.Data.OleDb.OleDbCommand command = connector.GetNewCommand();
                command.CommandType = System.Data.CommandType.Text;

                #region naplnění parametrů

                command.Parameters.Add("@adAutentizace", System.Data.OleDb.OleDbType.SmallInt).Value = AdAutentizace;
                command.Parameters.Add("@domena", System.Data.OleDb.OleDbType.VarChar).Value = Domena;
                command.Parameters.Add("@jmeno", System.Data.OleDb.OleDbType.VarChar).Value = Jmeno;
                command.Parameters.Add("@prijmeni", System.Data.OleDb.OleDbType.VarChar).Value = Prijmeni;
                command.Parameters.Add("@login", System.Data.OleDb.OleDbType.VarChar).Value = Login;
                command.Parameters.Add("@heslo", System.Data.OleDb.OleDbType.VarChar).Value = Heslo;
                command.Parameters.Add("@idmLogin", System.Data.OleDb.OleDbType.VarChar).Value = IdmLogin;
                command.Parameters.Add("@idmHeslo", System.Data.OleDb.OleDbType.VarChar).Value = IdmHeslo;
                command.Parameters.Add("@autologon", System.Data.OleDb.OleDbType.SmallInt).Value = Autologon;
                command.Parameters.Add("@disabled", System.Data.OleDb.OleDbType.SmallInt).Value = Disabled;
                // The id is added last because it fills the WHERE placeholder that follows the ten
                // SET placeholders.
                command.Parameters.Add("@uzivatelId", System.Data.OleDb.OleDbType.Integer).Value = this._idUzivatel;

                #endregion

                command.CommandText =
                    "UPDATE usr_uziv " +
                    "SET ad_autent=?, domena=?, jmeno=?, prijmeni=?, login=?, heslo=?, login_idm=?, heslo_idm=?, autologon=?, disabled=? " +
                    "WHERE id_uziv=?";

                connector.ExecuteNonQuery(command);

                // Entries are written only after the UPDATE succeeds. If the UPDATE throws, the
                // queue is kept for a later attempt.
                foreach (var ac in _auditChanges)
                    ac.Ulozit();
                _auditChanges.Clear();

                _akceOk = true;

                // A null note also differs from string.Empty and takes this path. FillObject
                // stores an empty string for a missing note, which skips it.
                if (_poznamka != string.Empty) 
                {
                    _akceOk = false;
					// pokud je u uživatele vyplněna poznámka, je nejprve modifikován záznam v usr_common, 
					// následně je zaznamenána do usr_common mod. starých dat a nakonec je vytvořen nový záznam uživatele a 
					// jeho poznámky

					// uložení staré poznámky uživatele
                    Fenix2UsrCommon fenix2UsrCommonStaraPoznamka = new Fenix2UsrCommon(this._idUzivatel);
                    this._poznamkaStara = fenix2UsrCommonStaraPoznamka.Pozn;

					// ### nastavení mod. záznamu, novy unikátní identifikátor (mod. původního) 
					//	   stav záznamu (usr_common.SRO_STATUSHIST) na neaktivní, 
					//     nové SCZ (mod. původního) a odstranění identif. původního objektu

                    Fenix2UsrCommon fenix2UsrCommon = new Fenix2UsrCommon(this._idUzivatel);

					// This copy keeps the loaded values but gets a new uid, StavHist 1, the next
					// Scz and an Id reset to DefaultInt. That is the same state as the fresh
					// object UlozitNovyZaznam saves to obtain a new id. Its Id is read afterwards
					// as that record's id. Example: if the highest Scz is 120, the copy gets 121.
					fenix2UsrCommon.UidUnik = System.Guid.NewGuid();
					fenix2UsrCommon.StavHist = 1;
                    fenix2UsrCommon.Scz = fenix2UsrCommon.ZiskatMaximalniHodnotuScz() + 1;
                    fenix2UsrCommon.Id = Defaults.DefaultInt;

                    fenix2UsrCommon.Ulozit();

					// ### Uložení nového záznamu, reprezentující mod. starou poznámku 

					// naplnění a uložení tabulky usr_common	
					fenix2UsrCommonStaraPoznamka.UidUnik = System.Guid.NewGuid();
					// The object loaded first keeps its original Id. It takes the current note,
					// the current time and the copy's Scz, so both records share one Scz.
					fenix2UsrCommonStaraPoznamka.Pozn = this._poznamka;
					fenix2UsrCommonStaraPoznamka.Datum = System.DateTime.Now;
                    fenix2UsrCommonStaraPoznamka.Scz = fenix2UsrCommon.Scz;

                    fenix2UsrCommonStaraPoznamka.Ulozit();


					// ### mod. SCZ nově vloženého mod. záznamu v usr_common

                    fenix2UsrCommon.UidUnik = System.Guid.NewGuid();

                    fenix2UsrCommon.Ulozit();

					// Two copies of the current opravsubj row are loaded. The second is saved
					// under the new id with the first's description and readOnly; then the first
					// one gets the current note. If the new save fails, the method returns early
					// with _akceOk false.
					Fenix2UsrOpravSubj FenixIIUsrOpravSubj = new Fenix2UsrOpravSubj(this._idUzivatel);
					Fenix2UsrOpravSubj FenixIIUsrOpravSubj2 = new Fenix2UsrOpravSubj(this._idUzivatel);
					
					if (FenixIIUsrOpravSubj2.akceOk)
					{
						FenixIIUsrOpravSubj2.IdOpravSubj = fenix2UsrCommon.Id;
						FenixIIUsrOpravSubj2.popisSubj = FenixIIUsrOpravSubj.popisSubj;
						FenixIIUsrOpravSubj2.readOnly = FenixIIUsrOpravSubj.readOnly;
						FenixIIUsrOpravSubj2.UlozitNovy();
						if (!FenixIIUsrOpravSubj2.akceOk) return;
                    }

					FenixIIUsrOpravSubj.popisSubj = _poznamka;
					FenixIIUsrOpravSubj.Ulozit();
					
					// _idUzivatel is switched to the new usr_common id before the insert and is
					// not switched back. The previous id is passed as idUzivatele, so the
					// duplicate-login check accepts the login that the current row already holds.
					Int32 idOpravSubj = this._idUzivatel;
                    
                    this._idUzivatel = fenix2UsrCommon.Id;
					if (this.UlozitNovyZaznam(idOpravSubj) == 0) return;

                    // The queue was emptied after the UPDATE, so no entry is written twice.
                    foreach (var ac in _auditChanges)
                        ac.Ulozit();

                    _akceOk = true;
                }

            }
            catch (Exception exc)
            {
                _akceOk = false;
                throw new DataException("Chyba při ukládání dat do tabulky uživatelů ", exc);
            }
        }

        /// <summary>
        /// Metoda slouží k zařazení uživatele do skupiny, do
        /// tabulky usr_inter_skupopravs se zapíše nový záznam. Metoda
        /// je dostupná pro lupu zobrazující informace o uživateli.
        /// </summary>
        /// <param name="idSkupina">Identifikátor skupiny, do které má být uživatel zařazen.</param>
        public void ZaraditUzivateleDoSkupiny(int idSkupina)
        {
            // The guards throw DataExceptions that are not wrapped, and both 0 and DefaultInt
            // count as no user. After the guards, each step checks the previous helper's akceOk,
            // and any failure simply stops with _akceOk false.
            _akceOk = false;

            if (!Instance.ActiveSession.JeOpravnenProFunkci(enOpravneniSub.uzivateleEditaceLupa))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            if (idSkupina == 0)
            {
                throw new DataException("Identifikátor skupiny má chybnou hodnotu.");
            }

            if (this._idUzivatel == Defaults.DefaultInt || this._idUzivatel == 0)
            {
                throw new DataException("Objekt uživatele není nastaven.");
            }

            Fenix2UsrZazUloz fenix2UsrZazUloz = new Fenix2UsrZazUloz();
            int scz = 0;
            // A Fenix2UsrZazUloz record is saved first. Its scz becomes both idZaz and idZazSmaz
            // of the membership record. The id of the Fenix2UsrAsocCommon record saved next
            // becomes the membership record's id.
            fenix2UsrZazUloz.Ulozit();

            if (fenix2UsrZazUloz.akceOk)
            {
                scz = fenix2UsrZazUloz.scz;

                Fenix2UsrAsocCommon fenix2UsrAsocCommon = new Fenix2UsrAsocCommon();
                fenix2UsrAsocCommon.Ulozit();

                if (fenix2UsrAsocCommon.akceOk)
                {
                    Fenix2UsrSkupOpravs fenix2UsrSkupOpravs = new Fenix2UsrSkupOpravs();
                    fenix2UsrSkupOpravs.IdSkupOpravs = fenix2UsrAsocCommon.id;
                    fenix2UsrSkupOpravs.idSkup = idSkupina;
                    fenix2UsrSkupOpravs.idOpravSubj = this._idUzivatel;
                    fenix2UsrSkupOpravs.idZaz = scz;
                    fenix2UsrSkupOpravs.idZazSmaz = scz;
                    fenix2UsrSkupOpravs.UlozitNovyZaznam();

                    if (fenix2UsrSkupOpravs.akceOk)
                    {
                        // The group is appended only when the array is loaded. Duplicates are not
                        // checked, so adding a group twice lists it twice.
                        if (this._seznamIdSkupinUzivatele != null)
                        {
	                        Array.Resize(ref this._seznamIdSkupinUzivatele, this._seznamIdSkupinUzivatele.Length + 1);
							this._seznamIdSkupinUzivatele[this._seznamIdSkupinUzivatele.Length - 1] = idSkupina;
                        }
                        
                        var skupina = new FenixIISkupina(idSkupina);
                        // The audit entry uses the group name as the new value and an empty string
                        // as the old value; VyraditUzivateleZeSkupiny logs the reverse.
                        var zaznam  = new AuditLog(this._idUzivatel, enTrida.TR_USR_UZIV, "Zařazení do skupiny", "", skupina.Nazev);
                        zaznam.Ulozit();

                        _akceOk = true;
                    }
                }
            }
        }

        /// <summary>
        /// Metoda slouží k vyjmutí uživatele ze seznamu skupin. Vychází ze zaevidovaných
        /// skupin uživatele.
        /// </summary>
        /// <param name="idSkupina">Identifikátor skupiny, z ktré má být uživatel vyřazen.</param>
        public void VyraditUzivateleZeSkupiny(int idSkupina)
        {
            _akceOk = false;

            if (!Instance.ActiveSession.JeOpravnenProFunkci(enOpravneniSub.uzivateleEditaceLupa))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            if (idSkupina == 0)
            {
                throw new DataException("Identifikátor skupiny má chybnou hodnotu.");
            }

            if (this._idUzivatel == Defaults.DefaultInt || this._idUzivatel == 0)
            {
                throw new DataException("Objekt uživatele není nastaven.");
            }

            int scz = 0;

            // Removal deletes no rows. The group's Fenix2UsrAsocCommon record is marked SmazZaznam
            // with the next Scz. A new Fenix2UsrZazUloz deletion record is then saved, and its scz
            // is stored as the membership record's idZazSmaz.
            Fenix2UsrSkupOpravs fenix2UsrSkupOpravs = new Fenix2UsrSkupOpravs(idSkupina, this._idUzivatel);
            Fenix2UsrAsocCommon fenix2UsrAsocCommon = new Fenix2UsrAsocCommon(idSkupina);
            scz = fenix2UsrAsocCommon.ZiskatMaximalniHodnotuScz();

            // smazat záznam ve stejný den a minutu mu nelze
            // provést update = modifikaci je třeba modifikovat hned

            fenix2UsrAsocCommon.izm = (int)enDBAction.SmazZaznam;
            // Example: if ZiskatMaximalniHodnotuScz returns 30, the association record gets Scz
            // 31.
            fenix2UsrAsocCommon.scz = (scz + 1);
            fenix2UsrAsocCommon.uidUnik = Guid.NewGuid() ;
            fenix2UsrAsocCommon.Ulozit();

            if (fenix2UsrAsocCommon.akceOk)
            {
            	Fenix2UsrZazUloz fenix2UsrZazUloz = new Fenix2UsrZazUloz();
            	fenix2UsrZazUloz.datum = System.DateTime.Now;
            	fenix2UsrZazUloz.uziv = Guid.Empty;
            	fenix2UsrZazUloz.uidUnik = Guid.Empty;
            	fenix2UsrZazUloz.uidLokal = Guid.Empty;

            	// scz is reused here. From this point it holds the deletion record's number, the
            	// highest existing value plus one, and that number also goes into idZazSmaz.
            	scz = (fenix2UsrZazUloz.ZiskatMaximalniHodnotuScz() + 1);

            	fenix2UsrZazUloz.scz = scz;
            	fenix2UsrZazUloz.izm = (int)enDBAction.SmazZaznam;

            	fenix2UsrZazUloz.Ulozit();

            	if (fenix2UsrZazUloz.akceOk)
            	{
                    fenix2UsrSkupOpravs.idZazSmaz = scz;
                    fenix2UsrSkupOpravs.Ulozit();

            		if (fenix2UsrSkupOpravs.akceOk && this._seznamIdSkupinUzivatele != null)
            		{
            			// List.Remove drops only the first match, so removing 4 from [4, 7, 4]
            			// gives [7, 4]. The array is replaced only when the membership record was
            			// saved and the array was loaded.
            			List<int> seznamSkupin = new List<int>(this._seznamIdSkupinUzivatele);
            			seznamSkupin.Remove(idSkupina);

            			this._seznamIdSkupinUzivatele = seznamSkupin.ToArray();
            			seznamSkupin.Clear();
            		}

			    	var skupina = new FenixIISkupina(idSkupina);
			    	// This entry and the success flag depend on the deletion record being saved,
			    	// not on the update of the membership record.
			    	var zaznam  = new AuditLog (this._idUzivatel, enTrida.TR_USR_UZIV, "Vyřazení ze skupiny", skupina.Nazev, "");
			    	zaznam.Ulozit();

			    	_akceOk = true;
            	}
            }
        }

        #endregion

        /// <summary>
        /// Zneplatní uživatele.
        /// </summary>
        /// <param name="idUzivatel">Identifikátor uživatele, který má být zneplatněn.</param>
        public void Zneplatnit(int idUzivatel)
        {
            // The idUzivatel parameter is used only for the audit entry at the end. Every record
            // read and written comes from this._idUzivatel, which must already be loaded. The
            // permission and id checks throw before the try and are not wrapped; later errors come
            // out wrapped in a DataException.
            _akceOk = false;

            if (!Instance.ActiveSession.JeOpravnenProFunkci(enOpravneniSub.uzivateleEditaceLupa))
            {
                throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
            }

            if (this._idUzivatel == Defaults.DefaultInt)
            {
                throw new DataException("Chybná hodnota identifikátoru uživatele, uživatele nelze zneplatnit.");
            }

            try
            {
                // aktuální záznam (zneplatní se ta. stavHist = 2)
                Fenix2UsrCommon fenix2UsrCommon = new Fenix2UsrCommon(this._idUzivatel);

                // záznam, který se uloží, popisuje vlastnosti zneplatňovaného záznamu
                // označený pravdivostní hodnotou "neplatnosti" (tj. stavHist = 1)
                Fenix2UsrCommon fenix2UsrCommonHelper = new Fenix2UsrCommon(this._idUzivatel);

                // The helper copy keeps the loaded values and gets Izm 3, a new uid, the next Scz
                // and an Id reset to DefaultInt. This matches the fresh object UlozitNovyZaznam
                // saves to obtain a new id. Its Id is then used as the new record's id.
                fenix2UsrCommonHelper.StavHist = 1;
                fenix2UsrCommonHelper.Izm = 3;
                fenix2UsrCommonHelper.UidUnik = System.Guid.NewGuid() ;
                fenix2UsrCommonHelper.Scz = fenix2UsrCommonHelper.ZiskatMaximalniHodnotuScz() + 1;
                fenix2UsrCommonHelper.Id = Defaults.DefaultInt;

                fenix2UsrCommonHelper.Ulozit();

                if (fenix2UsrCommonHelper.akceOk)
                {
                    // ### oddělení aktuálního záznamu od zneplatešovaného

                    fenix2UsrCommon.UidUnik = System.Guid.NewGuid();
                    // The current record gets its own new uid, the same Izm, StavHist 2 and the
                    // current time. It is saved only after the helper copy has been saved
                    // successfully.
                    fenix2UsrCommon.Izm = 3;
                    fenix2UsrCommon.StavHist = 2;
                    fenix2UsrCommon.Datum = System.DateTime.Now;

                    fenix2UsrCommon.Ulozit();

                    if (fenix2UsrCommon.akceOk)
                    {
                        // The current user's usr_opravsubj row is pointed at the helper's id here.
                        // UlozitNovyZaznam writes no opravsubj row for a known id, so this step
                        // must happen first.
                        Fenix2UsrOpravSubj fenix2UsrOpravSubj = new Fenix2UsrOpravSubj(this._idUzivatel);
                        fenix2UsrOpravSubj.IdOpravSubj = fenix2UsrCommonHelper.Id;
                        fenix2UsrOpravSubj.Ulozit();

                        if (fenix2UsrOpravSubj.akceOk)
                        {
                            // ### provedení modifikace zneplatněného záznamu
                            Int32 idOpravSubj = this._idUzivatel;
                            // As in Ulozit, _idUzivatel moves to the new id and stays there. The
                            // previous id is passed so that the login check accepts the login this
                            // user already holds.
                            this._idUzivatel = fenix2UsrCommonHelper.Id;
                            this.UlozitNovyZaznam(idOpravSubj);

                            var zaznam = new AuditLog(idUzivatel, enTrida.TR_USR_UZIV, "Zneplatnění záznamu", "-", "-");
                            zaznam.Ulozit();

                            _akceOk = true;
                        }
                    }
                }
            }
            catch (Exception exc)
            {
                throw new DataException("Chyba při zneplatnění uživatele", exc);
            }

        }

    }
}
