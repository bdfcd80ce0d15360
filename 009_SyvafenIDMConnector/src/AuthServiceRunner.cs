/*
 * Implements IAuthService for the IDM connector. It signs employees in by Active Directory account
 * or by name and password, authorizes access to an application, agenda and activity, answers
 * subsystem-permission and local-store questions, and forwards user and role administration to
 * AplikaceFenix1. Both sign-in entry points pass the employee from Spol.PrihlasitZamestnance into
 * OveritZamestnance, which builds the PrihlasovaciToken. AutorizaceOpravneni later reads KodAis
 * and IdZamestnanec from such a token. Subsystem checks go through the SubsystemAuthorization held
 * in a field, and the Fenix1 methods share the single AplikaceFenix1 instance created with the
 * runner.
 */
using System;
using System.Diagnostics;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.AD;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Connector
{
    public class AuthServiceRunner : IAuthService
    {
        /// <summary>
        /// Both JeOpravnenProSubsystem and JeOpravnenProAplikaci delegate to this object, which is
        /// set only in a constructor.
        /// </summary>
        private SubsystemAuthorization subsystemAuthorizer;
        private readonly AplikaceFenix1 aplikaceF1 = new AplikaceFenix1(); 

        public AuthServiceRunner()
        {
            subsystemAuthorizer = new SubsystemAuthorization();
        }

        /// <summary>
        /// Lets derived types or code in the same assembly supply the SubsystemAuthorization that
        /// the permission checks delegate to, in place of a new default one.
        /// </summary>
        protected internal AuthServiceRunner(SubsystemAuthorization subsystemAuthorizer)
        {
            this.subsystemAuthorizer = subsystemAuthorizer;
        }

        /// <summary>
        /// Autentizace podle Active Directory
        /// </summary>
        public PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis)
        {
            return OveritZamestnance(Spol.PrihlasitZamestnance(new ActiveDirectoryUser(Domena, DomenovyLogin)), Domena + "\\" + DomenovyLogin, KodAis);
        }

        public PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis)
        {
            // Same verification as the Active Directory path, with the plain login name used for
            // logging.
            return OveritZamestnance(Spol.PrihlasitZamestnance(PrihlasovaciJmeno, PrihlasovaciHeslo), PrihlasovaciJmeno, KodAis);
        }

        /// <summary>
        /// Refusals come back as a StavAutorizace and PopisStavu on the returned token, but an AIS,
        /// application, agenda or activity code that does not exist throws ArgumentException.
        /// Checks run in this order: application accessibility, then exactly one valid permission
        /// for the agenda, then exactly one agenda role for the activity and registry, and finally
        /// the per-employee agenda check when the AIS requires it.
        /// </summary>
        public AutorizacniToken AutorizaceOpravneni(PrihlasovaciToken prihlasovaciToken, enRegistr registr, enTypPristupu typPristupu,
            string KodAplikace, string KodAgenda, string KodCinnosti, string DuvodUcelPristupu)
        {
            bool aplikaceJePristupna = false;
            string nazevAplikace = "";

            TraceLog log = new TraceLog();
            log.TraceAction(String.Format("WSAuthorizationAccess {0} {1} {2} {3} {4} {5} {6} ",
                prihlasovaciToken.IdZamestnanec, registr, typPristupu, KodAplikace, KodAgenda, KodCinnosti,
                DuvodUcelPristupu), "AuthService.AuthorizaceOpravneni", enTraceLineType.Information);

            // The token starts with the requested registry, agenda, activity, reason and
            // application code. Later steps only set the status, the description and, on success,
            // the role name and attributes.
            AutorizacniToken autorizacniToken = new AutorizacniToken(registr, KodAgenda, KodCinnosti, DuvodUcelPristupu);
            autorizacniToken.KodAplikace = KodAplikace;

            // The AIS comes from the token rather than from a parameter, so the token must carry
            // the AIS code it was issued for.
            Ais ais = new Ais();
            ais.FillObjectByAisCode(prihlasovaciToken.KodAis);
            if(!ais.Exists())
                throw new ArgumentException(
                    String.Format("Neexistuje AIS s kódem \"{0}\".", prihlasovaciToken.KodAis),
                    "prihlasovaciToken");

            Aplikace aplikace = new Aplikace();
            // The application code is resolved within that AIS only.
            aplikace.NaplnPodleKodu(KodAplikace, ais.IdAis);
            if(!aplikace.Exists())
                throw new ArgumentException(
                    String.Format("Neexistuje Aplikace s kódem \"{0}\" [ais.IdAis = {1}].",
                        KodAplikace, ais.IdAis), "KodAplikace");

            if(ais.IsAccessApplicationControlled)
            {
                // On this path the employee must appear among the users returned by
                // DejPristupujiciUzivatelePodleInternichRoli for the application. Employee ids are
                // matched with CompareTo equal to zero.
                aplikaceJePristupna = aplikace.DejPristupujiciUzivatelePodleInternichRoli(aplikace.IdAplikace, false, true).Exists(
                    delegate(Uzivatel item) { return (item.IdZamestnanec.CompareTo(prihlasovaciToken.IdZamestnanec) == 0); });
            }
            // Připraví se pouze aplikace IDM. Pokud existuje aplikace s daným kódem, a je platná, povolíme ji.
            else
            {
                // Several applications with the same code are possible here. One currently valid
                // match is enough to make the application accessible, whatever else the loop
                // finds.
                foreach (Aplikace app in ais.GetAllApplications())
                {
                    if(app.JeAktualnePlatny && app.KodAplikace == KodAplikace)
                    {
                        aplikaceJePristupna = true;
                    }
                    else if (!app.JeAktualnePlatny && app.KodAplikace == KodAplikace)
                    {
                        nazevAplikace = app.NazevAplikace;
                    }
                }
            }

            // The refusal message uses nazevAplikace. That name is empty unless the uncontrolled
            // loop met a no-longer-valid application with this code.
            if(!aplikaceJePristupna)
            {
                autorizacniToken.StavAutorizace = enStavAutorizace.NepristupnaAplikaceProAIS;
                autorizacniToken.PopisStavu = String.Format("Aplikace {0} není pro AIS {1} přístupná.", nazevAplikace, ais.Nazev);
                return autorizacniToken;
            }

            Agenda agenda = new Agenda();
            // The agenda is looked up by its code alone.
            agenda.NaplnPodleKodu(KodAgenda);

            if(!agenda.Existuje())
                throw new ArgumentException(
                    String.Format("Neexistuje Agenda s kódem \"{0}\".", KodAgenda), "KodAgenda");

            // Only permissions that are currently valid and allow access are counted.
            System.Collections.Generic.List<Opravneni> opravneniList = aplikace.DejOpravneniPodleIdAgendy(agenda.IdAgenda);

            // Exactly one counted permission is required. With two, for example, the status
            // becomes NeniOpravneniProAgendu, and platneOpravneni, holding the last one seen, goes
            // unused.
            int countOpr = 0;
            Opravneni platneOpravneni = null;
            foreach (Opravneni opr in opravneniList)
            {
                if(opr.JeAktualnePlatny && opr.JePovolenPristup)
                {
                    countOpr++;
                    platneOpravneni = opr;
                }
            }

            if(countOpr == 0)
            {
                autorizacniToken.StavAutorizace = enStavAutorizace.NeniOpravneniProAgendu;
                autorizacniToken.PopisStavu = "V IDM není povoleno žádné platné oprávnění";
                autorizacniToken.PopisStavu =
                    "V IDM není povoleno žádné platné oprávnění pro: OVM '" + aplikace.Ais.Ovm.NazevOVM + "' AIS '" +
                    aplikace.Ais.Nazev +
                    "' aplikaci '" + aplikace.NazevAplikace + "' agendu '" + (agenda.Kod + " " + agenda.Nazev) + "'.";
            }
            else if(countOpr > 1)
            {
                autorizacniToken.StavAutorizace = enStavAutorizace.NeniOpravneniProAgendu;
                autorizacniToken.PopisStavu =
                    "V IDM je povoleno více platných oprávnění pro: OVM '" + aplikace.Ais.Ovm.NazevOVM + "' AIS '" + aplikace.Ais.Nazev +
                    "' aplikaci '" + aplikace.NazevAplikace + "' agendu '" + (agenda.Kod + " " + agenda.Nazev) + "'.";
            }

            // The activity, role and agenda-access checks run only with a single permission; any
            // other count returns the status set just above.
            if(countOpr == 1)
            {
                // The activity is looked up within the agenda, and an unknown code throws even
                // though the permission check has already passed.
                Cinnost cinnost = agenda.DejCinnost(KodCinnosti);
                if(!cinnost.Existuje())
                    throw new ArgumentException(
                        String.Format("Neexistuje Činnost s kódem \"{0}\" [agenda.Kod = \"{1}\"].",
                            KodCinnosti, agenda.Kod), "KodCinnosti");

                // Roles are chosen by the activity id and the requested registry, and as with
                // permissions exactly one must match.
                var agendoveRole = platneOpravneni.DejAgendoveRolePodleCinnostiRegistru(cinnost.IdCinnost, registr);

                if(agendoveRole.Count == 0)
                {
                    autorizacniToken.StavAutorizace = enStavAutorizace.NeniOpravneniProAgendu;
                    autorizacniToken.PopisStavu =
                        "V RPP nebyla nalezena agendová role pro: OVM '" + aplikace.Ais.Ovm.NazevOVM + "' AIS '" + aplikace.Ais.Nazev +
                        "' aplikaci '" + aplikace.NazevAplikace + "' agendu '" + (agenda.Kod + " " + agenda.Nazev) + "' činnost '" +
                        (cinnost.Kod + " " + cinnost.Nazev) + "' typ registru '" + registr + "'";
                }
                else if(agendoveRole.Count > 1)
                {
                    autorizacniToken.StavAutorizace = enStavAutorizace.NeniOpravneniProAgendu;
                    autorizacniToken.PopisStavu =
                        "V RPP bylo nalezeno více agendových rolí pro: OVM '" + aplikace.Ais.Ovm.NazevOVM + "' AIS '" + aplikace.Ais.Nazev +
                        "' aplikaci '" + aplikace.NazevAplikace + "' agendu '" +
                        (agenda.Kod + " " + agenda.Nazev) + "' činnost '" + (cinnost.Kod + " " + cinnost.Nazev) +
                        "' typ registru '" + registr + "'";
                }

                // Only a single role sets the status to OK. The attribute list follows the access
                // type, and types other than Cteni and Zapis leave VycetAtributu unset.
                if(agendoveRole.Count == 1)
                {
                    // NazevAgendovaRole receives the activity's name.
                    autorizacniToken.NazevAgendovaRole = cinnost.Nazev;
                    autorizacniToken.StavAutorizace = enStavAutorizace.OK;
                    if(typPristupu == enTypPristupu.Cteni)
                        autorizacniToken.VycetAtributu = agendoveRole[0].VycetAtributu_R;
                    else if(typPristupu == enTypPristupu.Zapis)
                        autorizacniToken.VycetAtributu = agendoveRole[0].VycetAtributu_W;
                }

                // This check runs whenever a single permission was found, even if the role count
                // was not one. When it fails it overwrites the status with OpravneniNenalezeno.
                if (ais.IsAccessAgendaControlled)
                {
                    // Convert.ToInt32 throws if IdZamestnanec cannot be represented as an int.
                    if(!Zamestnanec.HasEmployeeAccessToAgenda(KodAgenda, KodCinnosti, prihlasovaciToken.KodAis,
                        Convert.ToInt32(prihlasovaciToken.IdZamestnanec)))
                    {
                        autorizacniToken.StavAutorizace = enStavAutorizace.OpravneniNenalezeno;
                        autorizacniToken.PopisStavu =
                            String.Format(
                                "Uživatel nemá oprávnění přístupu k činnosti {0} agendy {1} nformačního systému {2}.",
                                KodCinnosti, KodAgenda, ais.Nazev);
                    }
                }
            }

            return autorizacniToken;
        }

        /// <summary>
        /// Turns the result of a sign-in lookup into a PrihlasovaciToken for KodAis, using Login
        /// only in log text. A null employee gives NeuspesnePrihlaseni. Otherwise the employee
        /// needs exactly one user account that is currently valid and belongs to a currently valid
        /// AIS with this code.
        /// </summary>
        private PrihlasovaciToken OveritZamestnance(Zamestnanec prihlasenyZamestnanec, string Login, int KodAis)
        {
            PrihlasovaciToken prihlasovaciToken = new PrihlasovaciToken(KodAis);
            int pocetPlatnychUzivatelu = 0;

            TraceLog log = new TraceLog();

            if(prihlasenyZamestnanec != null)
            {
                log.TraceAction(String.Format("WSEmployeeValidity {0} {1} {2} ", prihlasenyZamestnanec.IdZamestnanec, Login, KodAis),
                    "AuthService.AuthorizaceOpravneni", enTraceLineType.Information);
                prihlasovaciToken.IdZamestnanec = prihlasenyZamestnanec.IdZamestnanec;
                prihlasovaciToken.JmenoZamestnance = prihlasenyZamestnanec.Jmeno;
                prihlasovaciToken.PrijmeniZamestnance = prihlasenyZamestnanec.Prijmeni;
                // A missing birth date becomes DateTime.MinValue instead of staying empty.
                prihlasovaciToken.DatumNarozeniZamestnance = (prihlasenyZamestnanec.DatumNarozeni == null ? DateTime.MinValue : prihlasenyZamestnanec.DatumNarozeni.Value);

                // All of the employee's user accounts are scanned, and the last match is kept; it
                // is used only when exactly one account matched.
                System.Collections.Generic.List<Uzivatel> uzivateleZamestnance = prihlasenyZamestnanec.GetUserAllAccesses();
                Uzivatel platnyUzivatel = null;

                // Example: with KodAis 5, one valid account for AIS 5 and one for AIS 7 count 1
                // and sign in. Two valid accounts for AIS 5 count 2 and are refused.
                foreach(Uzivatel uzi in uzivateleZamestnance)
                {
                    if(uzi.JeAktualnePlatny && uzi.Ais.JeAktualnePlatny && uzi.Ais.KodAis == KodAis)
                    {
                        pocetPlatnychUzivatelu++;
                        platnyUzivatel = uzi;
                    }
                }

                // Zero and several matches are treated alike: an operational log entry and
                // NeniOpravneniAis, with the identity fields already filled in.
                if((pocetPlatnychUzivatelu == 0) || (pocetPlatnychUzivatelu > 1))
                {
                    new LogProvozni(enTypUdalosti.IDMNeniOpravneniAIS, String.Format("Není oprávnění pro KodAis {0}, IdZamestnanec = {1}", KodAis, prihlasenyZamestnanec.IdZamestnanec), prihlasovaciToken.KodAis,prihlasenyZamestnanec.IdZamestnanec);
                    prihlasovaciToken.StavAutentizace = enStavAutentizace.NeniOpravneniAis;
                }
                else if(pocetPlatnychUzivatelu == 1)
                {
                    Crypto crypto = new Crypto();

                    prihlasovaciToken.StavAutentizace = enStavAutentizace.UspesnePrihlaseni;
                    // JeAdmin comes from the matched user account, not from the employee.
                    prihlasovaciToken.JeAdmin = platnyUzivatel.JeAdmin;

                    // The certificate is the one of the matched account's AIS, and its raw value
                    // goes into the token as it is.
                    Certifikat cert = new Certifikat();
                    cert.DejCertifikatAisu(platnyUzivatel.Ais.IdAis);
                    prihlasovaciToken.Certifikat = cert.Cert;

                    System.Security.Cryptography.X509Certificates.X509Certificate2 xcert = null;

                    // The X509Certificate2 is built only to log its serial number and subject. If
                    // loading it with the stored password throws, xcert stays null, those log
                    // lines are skipped, and the sign-in still succeeds.
                    try
                    {
                        xcert = new System.Security.Cryptography.X509Certificates.X509Certificate2(cert.Cert, cert.Heslo);
                    }
                    catch(Exception)
                    {
                    }

                    // Only a non-blank password is encrypted into the token; otherwise
                    // CertifikatHesloCrypted is not set here.
                    if(!String.IsNullOrWhiteSpace(cert.Heslo))
                    {
                        prihlasovaciToken.CertifikatHesloCrypted = crypto.Crypt(cert.Heslo);
                    }

                    new LogProvozni(enTypUdalosti.IDMUspesnePrihlaseni,
                        String.Format("KodAis {0}, IdZamestnanec = {1}", KodAis, prihlasenyZamestnanec.IdZamestnanec), 
                        prihlasovaciToken.KodAis, prihlasenyZamestnanec.IdZamestnanec);
                    log.TraceAction(
                        String.Format(
                            "Employee {0} logged in successfully trough webservice with access to AIS = {1}.",
                            prihlasenyZamestnanec.CeleJmeno, KodAis), "AuthService.Authenticate",
                        enTraceLineType.Information);

                    if(xcert != null)
                    {
                        log.TraceAction(String.Format("Pouzity certifikat: SN = {0}", xcert.SerialNumber),
                            "AuthService.Authenticate", enTraceLineType.Information);

                        log.TraceAction(
                            String.Format("Pouzity certifikat: Subjekt = {0}", xcert.SubjectName.Name),
                            "AuthService.Authenticate", enTraceLineType.Information);
                    }

                    // Success returns here; every other outcome reaches the final return with the
                    // status set above.
                    return prihlasovaciToken;
                }
            }
            else
            {
                // This log entry carries no employee id because the lookup returned no employee.
                new LogProvozni(enTypUdalosti.IDMNeuspesnePrihlaseni,
                    String.Format("Neúspěšné přihlášení uživatele {0}", Login), prihlasovaciToken.KodAis, null);
                prihlasovaciToken.StavAutentizace = enStavAutentizace.NeuspesnePrihlaseni;
            }

            return prihlasovaciToken;
        }

        public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem)
        {
            // The request and the result are traced around the delegated check.
            Trace.TraceInformation(String.Format("AuthService.ExistujeOpravneni({0}, {1}, {2})", domena, domenovyLogin, subsytem));

            bool result = subsystemAuthorizer.IsAuthorized(domena, domenovyLogin, subsytem);
            Trace.TraceInformation(String.Format("AuthService.ExistujeOpravneni({0}, {1}, {2}) = {3}", domena, domenovyLogin, subsytem, result));
            return result;
        }

        public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application)
        {
            Trace.TraceInformation(String.Format("AuthService.ExistujeOpravneni({0}, {1}, {2}, {3})", domena, domenovyLogin, subsytem, application));

            // Same as JeOpravnenProSubsystem, with the application also passed to the authorizer.
            bool result = subsystemAuthorizer.IsAuthorized(domena, domenovyLogin, subsytem, application);
            Trace.TraceInformation(String.Format("AuthService.ExistujeOpravneni({0}, {1}, {2}, {3}) = {4}", domena, domenovyLogin, subsytem, application, result));
            return result;
        }

        public bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis,
            PrihlasovaciToken prihlasovaciToken)
        {            
            // The token serves only to log the employee id, so a null token throws before any
            // lookup.
            TraceLog log = new TraceLog();
            log.TraceAction(String.Format("WSZjistiPouzitiLokalnihoUlozisteROB {0} {1} ", prihlasovaciToken.IdZamestnanec, KodAis), "AuthService.ZjistiPouzitiLokalnihoUlozisteROB", enTraceLineType.Information);

            Ais ais = new Ais();
            // No Exists check is made on the AIS here, unlike in AutorizaceOpravneni.
            ais.FillObjectByAisCode(KodAis);
            return ais.PouzivatLokalniUlozisteRob;
           
        }

        public bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, PrihlasovaciToken prihlasovaciToken)
        {
            TraceLog log = new TraceLog();
            // Same pattern as the ROB query, returning the ROS flag.
            log.TraceAction(String.Format("WSZjistiPouzitiLokalnihoUlozisteROS {0} {1} ", prihlasovaciToken.IdZamestnanec, KodAis), "AuthService.ZjistiPouzitiLokalnihoUlozisteROS", enTraceLineType.Information);

            Ais ais = new Ais();
            ais.FillObjectByAisCode(KodAis);
            return ais.PouzivatLokalniUlozisteRos;

        }

        public bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, PrihlasovaciToken prihlasovaciToken)
        {
            TraceLog log = new TraceLog();
            // Same pattern as the ROB query, returning the RUIAN flag.
            log.TraceAction(String.Format("WSZjistiPouzitiLokalnihoUlozisteRUIAN {0} {1} ", prihlasovaciToken.IdZamestnanec, KodAis), "AuthService.ZjistiPouzitiLokalnihoUlozisteRUIAN", enTraceLineType.Information);

            Ais ais = new Ais();
            ais.FillObjectByAisCode(KodAis);
            return ais.PouzivatLokalniUlozisteRuian;
        }

        /// <summary>
        /// Vrátí informace o této komponentě idm connector
        /// </summary>
        public ServiceInfoStatus ServiceInfo()
        {
            Trace.TraceInformation("IDM.Connector.ServiceInfo: begin");
            // Name and version are read from the new ServiceInfoStatus itself; this method only
            // traces them.
            ServiceInfoStatus info = new ServiceInfoStatus();
            Trace.TraceInformation(string.Format("IDM.Connector.ServiceInfo: {0}, verze: {1}", info.NazevKomponenty, info.VerzeKomponenty));            
            Trace.TraceInformation("IDM.Connector.ServiceInfo: end");
            return info;
        }

        /// <summary>
        /// Ověřit stav služeb ISZR v rámci systému DI referenčního rozhraní
        /// </summary>
        public ISZRStatus DejStavSluzebISZR(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnost)
        {
            // IszrProbe catches exceptions and reports them inside the returned ISZRStatus.
            return IszrProbe.DejStavSluzebISZR(prihlasovaciToken, kodAgenda, kodCinnost);

        }

        #region Fenix1

        /// <summary>
        /// Získání seznamu aplikacnich rolí uživatele (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        /// <param name="idUzivatel">ID uživatele</param>
        public System.Collections.Generic.List<Fenix1UzivatelAplikaceRole> UzivatelAplikaceRole(int idUzivatel)
        {
            // A null list is treated as a database connection failure and raises a plain
            // Exception, while an empty list gives an empty result.
            System.Collections.Generic.List<Syvafen.IDM.Data.Fenix1Aplskup> skupinyZnuziv = aplikaceF1.UzivatelAplikaceRole(idUzivatel);
            if (skupinyZnuziv == null)
                throw new System.Exception("Problém s připojením k databázi.");

            System.Collections.Generic.List<Fenix1UzivatelAplikaceRole> f1 = new System.Collections.Generic.List<Fenix1UzivatelAplikaceRole>();
            foreach(Syvafen.IDM.Data.Fenix1Aplskup item in skupinyZnuziv)
            {
                // IdSkupiny is exposed as IdRole.
                f1.Add(new Fenix1UzivatelAplikaceRole() { IdAplikace = item.IdAplikace, IdRole = item.IdSkupiny });
            }

            return f1;
        }

        /// <summary>
        /// Získání seznamu loginů používaných Fenix1 webovou službou (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public System.Collections.Generic.List<Fenix1LoginUzivatel> SeznamUzivatelu()
        {
            
            // Same null handling as UzivatelAplikaceRole; each record's Id and Login are copied.
            System.Collections.Generic.List<Syvafen.IDM.Data.Fenix1Uzivatel> vratit = aplikaceF1.SeznamUzivatelu();
            if (vratit == null)
                throw new System.Exception("Problém s připojením k databázi.");

            System.Collections.Generic.List<Fenix1LoginUzivatel> f1 = new System.Collections.Generic.List<Fenix1LoginUzivatel>();
            foreach (Syvafen.IDM.Data.Fenix1Uzivatel item in vratit)
            {
                f1.Add(new Fenix1LoginUzivatel() { IdUzivatel = item.Id, loginUzivatel = item.Login });
            }

            return f1;
        }

        /// <summary>
        /// Získání seznamu názvů a ID aplikací z tabulky AFNX_APLIKACE (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public System.Collections.Generic.List<Fenix1AplikaceInfo> SeznamAplikaci()
        {
            System.Collections.Generic.List<Syvafen.IDM.Data.Fenix1Aplikace> aplikace = aplikaceF1.SeznamAplikaci();
            if (aplikace == null)
                throw new System.Exception("Problém s připojením k databázi.");

            System.Collections.Generic.List<Fenix1AplikaceInfo> f1 = new System.Collections.Generic.List<Fenix1AplikaceInfo>();
            foreach(Syvafen.IDM.Data.Fenix1Aplikace item in aplikace)
            {
                // A null list again means a connection problem; each application's id and name are
                // copied.
                f1.Add(new Fenix1AplikaceInfo() { Id = item.IdAplikace, Nazev = item.Nazev});
            }

            return f1;

        }

        /// <summary>
        /// Získání seznamu rolí (skupin funkcí) a jejich popisků pro námi definovanou aplikaci (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        /// <param name="idAplikace">id aplikace</param>
        public System.Collections.Generic.List<Fenix1RoleAplikace> SeznamRoliAplikace(int idAplikace)
        {
            System.Collections.Generic.List<Syvafen.IDM.Data.Fenix1Aplskup> aplikacni_role = aplikaceF1.SeznamSkupinFunkciAplikace(idAplikace);
            // Here a null list is reported as an unrecognized application id rather than as a
            // connection problem.
            if (aplikacni_role == null)
                throw new System.Exception("ID aplikace nebylo rozpoznáno.");

            System.Collections.Generic.List<Fenix1RoleAplikace> f1 = new System.Collections.Generic.List<Fenix1RoleAplikace>();
            foreach (Syvafen.IDM.Data.Fenix1Aplskup item in aplikacni_role)
            {
                f1.Add(new Fenix1RoleAplikace() { IdAplikace = item.IdAplikace, IdRole = item.IdSkupiny, NazevRole = item.NazevSkupiny});
            }

            return f1;
        }

        /// <summary>
        /// Nastavení plné new AD autentizace. (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        /// <param name="domena">Doména pro plné new AD uvedená bez lomítka (jedno nebo dvouúrovňová)!</param>
        /// <returns>True, pokud byla operace úspěšná.</returns>
        public bool ZapnoutAdAutentizaci(string domena)
        {
            // The result is passed through unchanged from AplikaceFenix1.
            return aplikaceF1.ZapnoutADAutentizaci(domena);
        }

        /// <summary>
        /// Založení uživatele (užitím speciálních funkcí služby FENIX1).
        /// Pozor, v SQL verzi není naplněn atribut ExtId! Pokud je potřeba jej naplnit, je nutno zavolat metodu UzivatelZmenitHeslo!
        /// </summary>
        public int UzivatelZalozit(string login, string heslo, string popis, out EnFenix1Chyba kodChyby)
        {
            // As an out parameter, kodChyby must be assigned on every path; it is then replaced by
            // the converted error code.
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            int vratitIdUziv = aplikaceF1.UzivatelZalozit(login, heslo, popis, ref chyba);
            // The error is converted through its integer value, so EnFenix1Chyba and
            // AplikaceFenix1.enChyba must keep matching numeric values.
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitIdUziv;
        }

        /// <summary>
        /// Smazání uživatele - smaže se veškeré jeho členství v aplikaci (užitím speciálních funkcí služby FENIX1).
        /// Pozor, v SQL verzi není smazán zaznam v tabulce AFNX_UZIVATEL (smaže se IDM_Zamestnanec.IdFenix1 -> NULL).
        /// </summary>
        public bool UzivatelSmazat(int idUzivatel, out EnFenix1Chyba kodChyby)
        {
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            bool vratitOk = aplikaceF1.UzivatelSmazat(idUzivatel, ref chyba);
            // Same error-code conversion as in UzivatelZalozit.
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitOk;
        }

        /// <summary>
        /// Přidá uživateli právo na aplikaci (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public bool UzivatelPriraditAplikaci(int idUzivatel, int idAplikace, out EnFenix1Chyba kodChyby)
        {
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            bool vratitOk = aplikaceF1.UzivatelPriraditAplikaci(idUzivatel, idAplikace, ref chyba);
            // Same error-code conversion as in UzivatelZalozit.
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitOk;
        }

        /// <summary>
        /// Odebere uživateli právo na aplikaci (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public bool UzivatelOdebratAplikaci(int idUzivatel, int idAplikace, out EnFenix1Chyba kodChyby)
        {
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            bool vratitOk = aplikaceF1.UzivatelOdebratAplikaci(idUzivatel, idAplikace, ref chyba);
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitOk;
        }

        /// <summary>
        /// Přidá roli uživateli pro aplikaci (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public bool UzivatelPriraditAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out EnFenix1Chyba kodChyby)
        {
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            bool vratitOk = aplikaceF1.UzivatelPriraditAplikacniRoli(idUzivatel, idAplikace, idRole, ref chyba);
            // Same error-code conversion as in UzivatelZalozit.
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitOk;
        }

        /// <summary>
        /// Odebere roli uživateli pro aplikaci (užitím speciálních funkcí služby FENIX1).
        /// </summary>
        public bool UzivatelOdebratAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out EnFenix1Chyba kodChyby)
        {
            kodChyby = EnFenix1Chyba.BezChyby;
            AplikaceFenix1.enChyba chyba = AplikaceFenix1.enChyba.BezChyby;
            bool vratitOk = aplikaceF1.UzivatelOdebratAplikacniRoli(idUzivatel, idAplikace, idRole, ref chyba);
            kodChyby = (EnFenix1Chyba)(int)chyba;
            return vratitOk;
        }
        #endregion
    }
}
