/*
 * Handles sign-in and sign-out. The GET LogOn fills the form model with a system code read from
 * the database and shows the assembly file version. The POST LogOn connects a WSConnector and
 * authenticates in one of two ways: a domain check followed by domain authorization, or a direct
 * user name and password check. It then confirms a permission row in the database. Only when every
 * step passes are the connector and an OVM name put in session, and LogOff clears the whole
 * session.
 */
using System;
using System.DirectoryServices;
using System.DirectoryServices.AccountManagement;
using System.Reflection;
using System.Web.Mvc;
using Syvafen.Browser.Code;
using Syvafen.Browser.Models;

namespace Syvafen.Browser.Controllers
{
    public class AccountController : Controller
    {
        /// <summary>
        /// Both fields are filled during the POST LogOn, and CheckPermission reads _connector, so
        /// it must run only after authorization has set LoginToken.
        /// </summary>
        private int _kodAis;
        private WSConnector _connector;

        public ActionResult LogOff()
        {
            Session.RemoveAll();
            return RedirectToAction("LogOn", "Account");
        }

        public ActionResult LogOn()
        {
            var modLogOn = new LogOnModel();
            try
            {
                modLogOn.KodAis = GetKodAis();
                var attributes = Assembly.GetExecutingAssembly()
                                    .GetCustomAttributes(typeof (AssemblyFileVersionAttribute), false);
                // attributes[0] requires an AssemblyFileVersionAttribute on the assembly; without
                // one, the indexer throws and the catch shows that message on the form.
                ViewBag.Version = "ver. " + ((AssemblyFileVersionAttribute) attributes[0]).Version;
            }
            catch (Exception ex)
            {
                ModelState.AddModelError("logon", ex.Message);
                if (ex.InnerException != null)
                    ModelState.AddModelError("logon", ex.InnerException.Message);
                return View(modLogOn);
            }
            // GetKodAis returns 0 when no matching row is valid today, so the form still renders
            // but carries an error.
            if (modLogOn.KodAis == 0)
                ModelState.AddModelError("logon", "HELIOS View není zaveden v Agendových systémech");
            return View(modLogOn);
        }

        [HttpPost]
        public ActionResult LogOn(LogOnModel model, string returnUrl)
        {
            if (ModelState.IsValid)
            {
                const string disErrMessage = "Přihlášení nebylo úspěšné. Zkuste to prosím znovu.";
                try
                {
                    _connector = new WSConnector();
                    _connector.ConnectToWebServices();
                    _kodAis = GetKodAis();
                    var attributes = Assembly.GetExecutingAssembly()
                                         .GetCustomAttributes(typeof (AssemblyFileVersionAttribute), false);
                    ViewBag.Version = "ver. " + ((AssemblyFileVersionAttribute) attributes[0]).Version;

                    if (model.DomainUser)
                    {
                        if (model.UserName.IndexOf(@"\", StringComparison.Ordinal) == -1)
                            throw new Exception(@"Login musí být ve formátu Doména\login");
                        var domain = model.UserName.Substring(0, model.UserName.IndexOf(@"\", StringComparison.Ordinal));
                        var login = model.UserName.Substring(model.UserName.IndexOf(@"\", StringComparison.Ordinal) + 1);
                        // The web-service domain authorization runs only after the domain accepts
                        // the credentials; a rejection throws the generic failure message.
                        if (OverADLogin(domain, login, model.Password))
                            _connector.DomainAuthorizationToWebservices(domain, login, _kodAis);
                        else
                            throw new Exception(disErrMessage);
                    }
                    else
                        _connector.UserAuthorizationToWebservices(model.UserName, model.Password, _kodAis);

                    // Both branches end here, so any authentication state other than
                    // UspesnePrihlaseni is reported with the same generic message.
                    if (_connector.LoginToken.StavAutentizace != IdmService.enStavAutentizace.UspesnePrihlaseni)
                        throw new Exception(disErrMessage);

                    if (!CheckPermission())
                        throw new Exception("Uživatel nemá oprávnění pro HELIOS View.");

                    // The session keeps the authenticated connector for later requests.
                    Session["wsConnector"] = _connector;
                    Session["OVM"] = InputItems.GetOvmName(_connector.LoginToken.KodAis);
                    return RedirectToAction("RobMain", "Home");
                }
                catch (Exception ex)
                {
                    ModelState.AddModelError("logon", ex.Message);
                }
            }
            return View(model);
        }

        private int GetKodAis()
        {
            var kodAisObj =
                InputItems.GetScalar(
                    "select case when id_certifikat is null" +
                    " then Cast(left(kod_ais,len(kod_ais) -1) as int) else kod_ais end as kod_ais" +
                    " from idm_ais a left join idm_certifikat c on c.id_ais = a.id_ais where upper(nazev) = 'HELIOS VIEW' and getdate() between a.platnost_od and a.platnost_do" +
                    "");
            // The CASE drops the last character of kod_ais when no certificate is joined, so
            // "1234" becomes 123, and it keeps kod_ais as is otherwise. A missing row gives null,
            // which maps to 0.
            return kodAisObj != null ? (int) kodAisObj : 0;
        }

        private bool CheckPermission()
        {
            // Permission holds when a user row exists for the login token's employee id, valid
            // today, under the same named system.
            return
                InputItems.GetScalar(
                    "select 1 from idm_uzivatel where id_ais = (select id_ais from idm_ais where upper(nazev) = 'HELIOS VIEW') " +
                    " and getdate() between platnost_od and platnost_do and id_zamestnanec = " +
                    _connector.LoginToken.IdZamestnanec) != null;
        }

        private bool OverADLogin(string domain, string adLogin, string pwd)
        {
            // The PrincipalContext is disposed once ValidateCredentials returns.
            using (var pc = new PrincipalContext(ContextType.Domain, domain))
                return pc.ValidateCredentials(adLogin, pwd);
        }

        private bool OverADLogin2(string domain, string adLogin, string pwd)
        {
            var directoryEntry = new DirectoryEntry("LDAP://" + domain, adLogin, pwd);
            var search = new DirectorySearcher(directoryEntry);
            return search.FindOne() != null;
        }
    }
}
