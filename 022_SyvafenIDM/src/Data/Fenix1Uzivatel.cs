namespace Syvafen.IDM.Data
{
    using System.Data;
    using Syvafen.Core;
    using Syvafen.Core.Data;
    using Syvafen.Core.Exceptions;
 
    /// <summary>
    /// Mapovaci trida pro tabulku uzivatel z Fenix1
    /// </summary>    
    [DbTable("uzivatel")]
    public class Fenix1Uzivatel : ClassDatabaseIO
    {
        /// <summary>
        /// Chooses the source of Email: false reads the joined "email" column of the loaded row,
        /// true returns the value last assigned through the setter.
        /// </summary>
        private bool _ulozEmail;
        private string _email  = "";

        [DbColumn("id_uziv", true, false)]
        public int Id { get; set; }

        [DbColumn("login_uziv", false, false)]
        public string Login { get; set; }
        
        [DbColumn("typ_uziv", false, false)]
        public int Typ { get; set; }

        [DbColumn("popis_uziv", false, false)]
        public string Popis { get; set; }

        /// <summary>
        /// Vrací resp. nastavuje email načítaný z zastupujícíh tabulky/view
        /// </summary>
        public string Email
        {
            get
            {
                // With _ulozEmail false, an assigned value is not returned here, and Save of a
                // loaded user keeps its stored email.
                return (_ulozEmail) ? _email : System.Convert.ToString(GetValueByColumnName("email"));
            }
            set
            {
                _email = value;
            }
        }
        
        public Fenix1Uzivatel() : base(SQLConfig.enUloziste.ulFenix1)
        {
            ItemsToGrid.Add("login_uziv", new string[] { "Login", "150", "200" });
            ItemsToGrid.Add("popis_uziv", new string[] { "Popis uživatele", "200" });
            ItemsToGrid.Add("typ_uziv", new string[] { "Typ", "50", "100" });
            ItemsToGrid.Add("email", new string[] { "e-mail", "200" });
            GridHeader = "Seznam uživatelů";
            // The LEFT OUTER JOIN keeps users with no uziv_pwd_tmr row, whose email comes back
            // null.
            SqlCommand = string.Format("SELECT u.*, pwd.email FROM uzivatel u LEFT OUTER JOIN uziv_pwd_tmr pwd on (pwd.id_uziv = u.id_uziv) ");

            _ulozEmail = false;
        }

        public Fenix1Uzivatel(bool opravneni) : base(SQLConfig.enUloziste.ulFenix1)
        {
            // Only users linked to an application through apl_maj_uziv are listed; DISTINCT folds
            // repeated rows, but a user linked to several prefixes still gives one row per prefix.
            SqlCommand = "SELECT  DISTINCT u.id_uziv, u.login_uziv, u.typ_uziv, u.popis_uziv, a.prefix_apl, pwd.email FROM aplikace a, apl_maj_uziv amu, uzivatel u LEFT OUTER JOIN uziv_pwd_tmr pwd on (pwd.id_uziv = u.id_uziv) WHERE a.id_apl = amu.id_apl AND amu.id_uziv = u.id_uziv";
        }

        public Fenix1Uzivatel(string login) : base(SQLConfig.enUloziste.ulFenix1)
        {
            // Quotes are doubled before embedding, so a login such as O'Brien becomes 'O''Brien';
            // surrounding spaces are trimmed, and a null login throws before any query runs.
            SqlCommand = "SELECT  DISTINCT u.id_uziv, u.login_uziv, u.typ_uziv, u.popis_uziv, pwd.email FROM uzivatel u LEFT OUTER JOIN uziv_pwd_tmr pwd on (pwd.id_uziv = u.id_uziv) WHERE u.login_uziv = '" + login.Trim().Replace("'", "''") + "'";
        }


        public Fenix1Uzivatel(int idUziv) : base(SQLConfig.enUloziste.ulFenix1)
        {
            SqlCommand = "SELECT  DISTINCT u.id_uziv, u.login_uziv, u.typ_uziv, u.popis_uziv, pwd.email FROM uzivatel u LEFT OUTER JOIN uziv_pwd_tmr pwd on (pwd.id_uziv = u.id_uziv) WHERE u.id_uziv = " + idUziv.ToString();
            _ulozEmail = false;
        }
        
        /// <summary>
        /// Smaze objekt vcetne zaznamu v uziv_pwd_tmr
        /// </summary>        
        public override bool Delete()
        {
            // The uziv_pwd_tmr row is removed before the user row; its result is ignored, so a
            // user without that row is still deleted.
            Fenix1UzivPwdTmr uziv_pwd_tmr = new Fenix1UzivPwdTmr();
            uziv_pwd_tmr.Delete(Id);

            return base.Delete();
        }

        /// <summary>
        /// Ulozi objekt do databaze a k nemu email do uziv_pwd_tmr
        /// </summary>       
        public override int Save()
        {
            // The user row is saved first so that Id is set before the uziv_pwd_tmr row is looked
            // up or created under it.
            int vysledek = base.Save();

            Fenix1UzivPwdTmr uziv_pwd_tmr = new Fenix1UzivPwdTmr();
            // An existing row is reloaded so its password flags and expiry stay unchanged and only
            // the email is replaced.
            if (uziv_pwd_tmr.Exists(Id))
            {
                uziv_pwd_tmr = new Fenix1UzivPwdTmr(Id);
                uziv_pwd_tmr.Select();
            }
            else
            {
                // A new row starts with both flags "N" and an expiry of DateTime.MaxValue.Date,
                // i.e. 9999-12-31.
                uziv_pwd_tmr.Id = Id;
                uziv_pwd_tmr.UseTime = "N";
                uziv_pwd_tmr.TempPwd = "N";
                uziv_pwd_tmr.PwdExpirTime = System.DateTime.MaxValue.Date;
            }

            uziv_pwd_tmr.Email = PkSet ? Email : _email;
            // The return value of the user save is returned; the outcome of this second save is
            // not.
            uziv_pwd_tmr.Save();

            return vysledek;
        }

        /// <summary>
        /// Must be called with true before an edited Email is read back or saved for a loaded user;
        /// a new user is saved with the assigned Email either way.
        /// </summary>
        public void SetUlozEmail(bool value)
        {
            _ulozEmail = value;
        }
    }
}
