namespace Syvafen.IDM.AD
{
    using System;

    using Syvafen.Core.Data;
    using Syvafen.IDM.Business;


    /// <summary>
    /// Uživatel z Active Directory
    /// </summary>
    public class ActiveDirectoryUser : IActiveDirectoryUser
    {
        #region PrivatniPromenne
        private string _domena;
        private string _login;
        private bool _jeOveren;
        #endregion
        #region Properties
        /// <summary>
        /// Doména uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Domena
        {
            get { return _domena; }
        }

        /// <summary>
        /// Login uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Login
        {
            get { return _login; }
        }

        /// <summary>
        /// Celý login uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string CelyLogin
        {
            get
            {
                return DejCelyLogin();
            }
        }

        /// <summary>
        /// Jméno uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Jmeno { get; set; }

        /// <summary>
        /// Pøíjmení uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Prijmeni { get; set; }

        /// <summary>
        /// Lokalita (oddělení) uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Lokalita { get; set; }

        /// <summary>
        /// Telefon uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Telefon { get; set; }

        /// <summary>
        ///  E-mail uživatele pøihlášeného do Active Directory
        /// </summary>        
        public string Email { get; set; }

        /// <summary>
        /// Uživatel je ovìøen
        /// </summary>        
        public bool JeOveren
        {
            get { return _jeOveren; }
            set { _jeOveren = value; }
        }

        /// <summary>
        /// Builds a new Zamestnanec from this user on every read and reports whether it exists.
        /// </summary>
        public bool ExistujeVLU
        {
            get
            {
                Zamestnanec zam = new Zamestnanec(this);
                
                if (zam.Exists())
                {
                    return true;
                }

                return false;
            }
        }

        /// <summary>
        /// Logická promìnná indikující, zda byl objekt inicializován.
        /// </summary>
        public bool Inicializovan
        {
            get;
            set;
        }

        #endregion

        /// <summary>
        /// Metoda pro vygenerování celého loginu z domény a login
        /// </summary>
        public string DejCelyLogin()
        {
            // Returns "" only when both parts are empty. If only one part is empty, the result is
            // "DOM\" or "\login".
            if (String.IsNullOrEmpty(Domena) && String.IsNullOrEmpty(Login))
            {
                return "";
            }

            return Domena + @"\" + Login;
        }

        /// <summary>
        /// Uses the Windows identity the process runs under.
        /// </summary>
        private void ziskatDataAktualnePrihlaseneho()
        {
            _domena = Environment.UserDomainName;
            _login = Environment.UserName;
        }

        #region Aplikacni
        /// <summary>
        /// Metoda pro získání textové reprezentace uživatele
        /// </summary>
        public override System.String ToString()
        {
            return DejCelyLogin();
        }
        #endregion

        #region Konstruktor
        /// <summary>
        /// Bezparametrický konstruktor
        /// </summary>
        public ActiveDirectoryUser()
        {
            ziskatDataAktualnePrihlaseneho();
            _jeOveren = true;
            // Counts as initialized only when both domain and login are non-empty.
            Inicializovan = (!String.IsNullOrEmpty(_domena) && !String.IsNullOrEmpty(_login));
        }

        /// <summary>
        /// Konstruktor pro úroveò Login
        /// </summary>
        public ActiveDirectoryUser(string domena, string login)
        {
            // Null arguments become empty strings, so ToUpper cannot throw. Only this constructor
            // upper-cases the domain.
            domena = domena ?? "";
            login = login ?? "";

            _domena = domena.ToUpper();
            _login = login;
            _jeOveren = true;
            Inicializovan = (!String.IsNullOrEmpty(_domena) && !String.IsNullOrEmpty(_login));
        }

        /// <summary>
        /// Konstruktor pro vyhledávání uživatelù v AD
        /// </summary>
        public ActiveDirectoryUser(string domain, string login, string jmeno, string prijmeni, string lokalita, string telefon, string email)
        {
            // Values are stored as given: no null replacement and no upper-casing.
            _domena = domain;
            _login = login;
            Jmeno = jmeno;
            Prijmeni = prijmeni;
            Lokalita = lokalita;
            Telefon = telefon;
            Email = email;
            _jeOveren = true;
            Inicializovan = (!String.IsNullOrEmpty(_domena) && !String.IsNullOrEmpty(_login));

        }
        #endregion
    }
}
