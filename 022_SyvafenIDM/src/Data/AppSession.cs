/*
 * Holds one user's sign-in state: the signed-in employee, whether sign-in went through a domain
 * account, the login state and a free input parameter. Both sign-in methods first call Odhlasit,
 * build an employee from either name and password or a domain account, and reject it unless it
 * exists and is currently valid. Only then do they mark the session signed in and write a trace
 * entry. JeOpravnenProFunkci reads the signed-in employee's id, so it must be called only after a
 * successful sign-in.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;
using System;

namespace Syvafen.IDM.Data
{
    public class AppSession : Session
    {
        #region Private Properties
        /// <summary>
        /// Null while nobody is signed in; set only after the sign-in checks pass, and cleared by
        /// Odhlasit.
        /// </summary>
        private IZamestnanec _prihlasenyZamestnanec = null;

        private enStavPrihlaseni _stavPrihlaseni;

        /// <summary>
        /// True after PrihlasenDomenove sign-in, false after password sign-in; Odhlasit does not
        /// reset it.
        /// </summary>
        private Boolean _prihlasenDomenove;

        private string _vstupniParametr;

        /// <summary>
        /// Created once in the constructor and reused for every sign-in trace entry.
        /// </summary>
        private TraceLog _traceLog = null;

        #endregion

        #region Public Properties 
        public override IZamestnanec PrihlasenyZamestnanec
        {
            get 
            {
                return _prihlasenyZamestnanec;
            }
        }

        public override bool PrihlasenDomenove 
        { 
            get
            {
                return _prihlasenDomenove; 
            }
            set
            {
                this._prihlasenDomenove = value;
            }
        } 

        public override enStavPrihlaseni Stav
        {
            get { return _stavPrihlaseni; } 
        }

        /// <summary>
        /// Vstupní parametr používaný při aplikis při.
        /// Syvafen.IDM.UI neví nic o datech předaných aplikaci a musí obsahovat přidaný parametr.
        /// </summary>
        public override string VstupniParametr
        {
            get
            {
                return _vstupniParametr;
            }
            set
            {
                _vstupniParametr = value;
            }
        } 
        #endregion

        #region Konstruktor - dedukce

        public AppSession()
        {
            _traceLog = new TraceLog();
            // A new session starts signed out, so Stav reads Odhlasen before any sign-in.
            _stavPrihlaseni = enStavPrihlaseni.Odhlasen;
        }
        #endregion

        #region Public Method - Overrides

        public override Boolean Prihlasit(String usrName, String usrPassword)
        {
            // Empty strings are rejected the same way as null, with ArgumentNullException.
            if (String.IsNullOrEmpty(usrName))
                throw new ArgumentNullException("usrName");
            
            if (String.IsNullOrEmpty(usrPassword))
                throw new ArgumentNullException("usrPassword");

            //Pokud není uživatel odhlášen, tak nejdříve jej odhlásím
            Odhlasit();            

            // Since Odhlasit has already run, a failed check below leaves the session signed out
            // rather than still holding the previous user.
            var zamestnanec = new IDM.Business.Zamestnanec(usrName, usrPassword);

            // Password sign-in, like domain sign-in below, requires the record to exist and
            // JeAktualnePlatny.
            if (!zamestnanec.Exists() || !zamestnanec.JeAktualnePlatny)
                throw new DataException("Přihlášení se nezdařilo, zaměstnanec se zadaným přihlašovacím jménem a heslem v systému neexistuje, nebo již není nadále platný.");

            // State is written only after the checks, so a thrown exception never leaves the
            // session half signed in.
            _prihlasenyZamestnanec = zamestnanec;
            _prihlasenDomenove = false;
            _stavPrihlaseni = enStavPrihlaseni.Prihlasen;

            _traceLog.TraceAction(String.Format("User {0} successfully logged in.", usrName), "AppSession", enTraceLineType.Data);
            return true;
        }

        public override Boolean PrihlasitDomenove(String usrDomain, String usrLogin)
        {
            if (String.IsNullOrEmpty(usrDomain))
                throw new ArgumentNullException("usrDomain");

            if (String.IsNullOrEmpty(usrLogin))
                throw new ArgumentNullException("usrLogin");

            //Pokud není uživatel odhlášen, tak nejdříve jej odhlásím
            Odhlasit();

            // The employee is found through an Active Directory account built from domain and
            // login; no password is involved.
            var zamestnanec = new Business.Zamestnanec(new ActiveDirectoryUser(usrDomain, usrLogin));

            if (!zamestnanec.Exists() || !zamestnanec.JeAktualnePlatny)
                throw new DataException("Přihlášení se nezdařilo, tento Active Directory účet v systému neexistuje, nebo již není nadále platný.");
            
            _prihlasenyZamestnanec = zamestnanec;
            _prihlasenDomenove = true;
            _stavPrihlaseni = enStavPrihlaseni.Prihlasen;

            _traceLog.TraceAction(String.Format("User {0}\\{1} successfully logged in.", usrDomain, usrLogin), "AppSession", enTraceLineType.Data);
            return true;
        }

        public override Boolean JeOpravnenProFunkci(Int32 fceKod)
        {
            var klientFceOpravneni = new KlientFunkceOpravneni();
            // Loads the permission record for this function code and the signed-in employee's id.
            klientFceOpravneni.NactiKodem(fceKod, _prihlasenyZamestnanec.IdZamestnanec);
            return klientFceOpravneni.JePovolenPristup;
              
        }

        public override void Odhlasit()
        {
            _prihlasenyZamestnanec = null;
            _stavPrihlaseni = enStavPrihlaseni.Odhlasen;
        } 
        #endregion
    }
}
