/*
 * Exposes the identity and authorization operations of IAuthService by forwarding each call to an
 * inner IAuthService held in the runner field, which is an AuthServiceRunner unless a derived
 * class replaces it. Every forwarding method wraps the inner call in try/catch: on any exception
 * it hands the exception and a description of the call to ErrorLog, then rethrows so the caller
 * still receives the original exception. Most methods from DejStavSluzebISZR on also write begin,
 * result and end lines to System.Diagnostics.Trace. The end line is written from a finally block,
 * so it appears whether the inner call returned or threw. ServiceInfoStatus is the data contract
 * returned by ServiceInfo; its constructor fills in the name and versions of the assembly that
 * created it.
 */
using Syvafen.Core;
using Syvafen.IDM.Business;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Reflection;

namespace Syvafen.IDM.Connector
{
    public class AuthService : IAuthService
    {
        /// <summary>
        /// Lets a derived class read or swap the inner implementation. Every public method reads
        /// the field at the moment it is called, so a replacement applies to all later calls. A
        /// null runner makes each call throw NullReferenceException inside its try block, where it
        /// is logged and rethrown like any other failure.
        /// </summary>
        protected IAuthService Runner
        {
            get { return runner; }
            set { runner = value; }
        }

        /// <summary>
        /// The initializer runs before either constructor body, and both constructors then assign a
        /// new AuthServiceRunner. So the value that is actually used always comes from the
        /// constructor that ran.
        /// </summary>
        private IAuthService runner = new AuthServiceRunner();

        /// <summary>
        /// Only derived classes can call this constructor. It hands the given
        /// SubsystemAuthorization to the runner, and what the runner does with it is decided inside
        /// AuthServiceRunner.
        /// </summary>
        protected AuthService(SubsystemAuthorization subsystemAuthorizer)
        {
            runner = new AuthServiceRunner(subsystemAuthorizer);
        }

        /// <summary>
        /// The public parameterless constructor builds the runner without a subsystem authorizer.
        /// </summary>
        public AuthService()
        {
            runner = new AuthServiceRunner();
        }

        /// <summary>
        /// Metoda pro ověření Windows/AD uživatele.
        /// </summary>
        /// <param name="Domena">Doména AD anebo jaký jméno počítače.</param>
        /// <param name="DomenovyLogin">Login v dané doméně.</param>
        /// <param name="KodAis">
        /// Kód, podle kterého je AIS registrován v IDMovi.
        /// </param>
        /// <returns>Přihlašovací token nebo NULL. NULL značí chybu autentizace.</returns>
        public PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis)
        {
            try
            {
                // The runner's result is returned unchanged, including a null token that the
                // contract uses to signal failed authentication. Only exceptions are intercepted
                // here.
                return runner.AutentizacePodleActiveDir(Domena, DomenovyLogin, KodAis);
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.AutentizacePodleActiveDir(\"{0}\", \"{1}\", {2})",
                    Domena, DomenovyLogin, KodAis);
                // A bare throw rethrows the caught exception with its original stack trace.
                // Writing throw ex instead would restart the trace at this line, and every wrapper
                // in this class relies on the bare form.
                throw;
            }
        }

        /// <summary>
        /// Metoda pro ověření přihláškou pomocí přihlašovacího jména a hesla.
        /// </summary>
        /// <param name="KodAis">
        /// Kód, podle kterého je AIS registrován v IDMovi.
        /// </param>
        /// <returns>Přihlašovací token nebo NULL. NULL značí chybu autentizace.</returns>
        public PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis)
        {
            try
            {
                return runner.AutentizacePodleJmenaHesla(PrihlasovaciJmeno, PrihlasovaciHeslo, KodAis);
            }
            catch (Exception ex)
            {
                // The password is replaced by the literal placeholder "<heslo>", so the logged
                // description contains only the login name and KodAis and never the password
                // itself.
                log(ex,
                    "AuthService.AutentizacePodleJmenaHesla(\"{0}\", \"{1}\", {2})",
                    PrihlasovaciJmeno, "<heslo>", KodAis);
                throw;
            }
        }

        /// <summary>
        /// Metoda na zjištění, zda-li pro danou gesci použít v čase lokální úložiště.
        /// </summary>
        /// <returns>Ano/Ne</returns>
        public bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis, PrihlasovaciToken prihlasovaciToken)
        {
            try
            {
                return runner.ZjistiPouzitiLokalnihoUlozisteROB(KodAis, prihlasovaciToken);
            }
            catch (Exception ex)
            {
                // The token is written as the fixed text "<token>" rather than its contents, and
                // the same applies to the ROS and RUIAN variants below.
                log(ex,
                    "AuthService.ZjistiPouzitiLokalnihoUlozisteROB({0}, {1}",
                    KodAis, "<token>");
                throw;
            }
        }

        /// <summary>
        /// Metoda na zjištění, zda-li pro danou gesci použít v čase lokální úložiště.
        /// </summary>
        /// <returns>Ano/Ne</returns>
        public bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, PrihlasovaciToken prihlasovaciToken)
        {
            try
            {
                return runner.ZjistiPouzitiLokalnihoUlozisteROS(KodAis, prihlasovaciToken);
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.ZjistiPouzitiLokalnihoUlozisteROS({0}, {1}",
                    KodAis, "<token>");
                throw;
            }
        }

        /// <summary>
        /// Metoda na zjištění, zda-li pro danou gesci použít v čase lokální úložiště.
        /// </summary>
        /// <returns>Ano/Ne</returns>
        public bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, PrihlasovaciToken prihlasovaciToken)
        {
            try
            {
                // Same forwarding as the ROB and ROS variants; only the runner method and the
                // logged method name differ.
                return runner.ZjistiPouzitiLokalnihoUlozisteRUIAN(KodAis, prihlasovaciToken);
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.ZjistiPouzitiLokalnihoUlozisteRUIAN({0}, {1}",
                    KodAis, "<token>");
                throw;
            }
        }

        /// <summary>
        /// Metoda pro autorizaci pomocí přihlášovacího tokenu.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token.</param>
        /// <param name="registr">Seznam jmen všech registrů pro které probíhá autorizace.</param>
        /// <param name="typPristupu">Explicitní nebo implicitní přistupy v rámci agendy.</param>
        /// <param name="KodAplikace">Kód konkrétní aplikace v rámci agendy.</param>
        /// <param name="KodAgenda">Kód prohlížené agendy.
        /// Pokud je null, pak se jedná o globální oprávnění
        /// za všechny agendy registru.</param>
        /// <param name="KodCinnosti">Přistupovaná činnost v rámci agendy.</param>
        /// <param name="DuvodUcelPristupu">Důvod nebo účel přístupu.</param >
        /// <returns>Autorizační token nebo NULL. NULL značí chybu autorizace.</returns>
        public Business.AutorizacniToken AutorizaceOpravneni(
            PrihlasovaciToken prihlasovaciToken, enRegistr registr,
            enTypPristupu typPristupu,
            string KodAplikace, string KodAgenda, string KodCinnosti,
            string DuvodUcelPristupu)
        {
            try
            {
                return runner.AutorizaceOpravneni(
                    prihlasovaciToken, registr,
                    typPristupu,
                    KodAplikace, KodAgenda, KodCinnosti,
                    DuvodUcelPristupu);
            }
            catch (Exception ex)
            {
                // The token appears only as fixed text inside the format string, so the six
                // remaining values are placeholders 0 to 5. The enum values registr and
                // typPristupu are passed as objects and formatted by whatever ErrorLog does with
                // them.
                log(ex,
                    "AuthService.AutorizaceOpravneni(<token>, {0}, {1}, \"{2}\", \"{3}\", \"{4}\", \"{5}\")",
                    registr, typPristupu, KodAplikace, KodAgenda, KodCinnosti, DuvodUcelPristupu);
                throw;
            }
        }

        /// <summary>
        /// Zjištění, zda-li má daný uživatel oprávnění pro přístup do daného registru.
        /// </summary>
        /// <param name="domena">Doména.</param>
        /// <param name="domenovyLogin">Doménový login.</param>
        /// <param name="subsytem">Jméno subsystému.</param>
        /// <returns>TRUE - uživatel má oprávnění, jinak FALSE.</returns>
        public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem)
        {
            try
            {
                return runner.JeOpravnenProSubsystem(domena, domenovyLogin, subsytem);
            }
            catch (Exception ex)
            {
                // Domain, login and subsystem name are logged exactly as the caller passed them,
                // since none of them is treated as secret.
                log(ex,
                    "AuthService.JeOpravnenProSubsystem(\"{0}\", \"{1}\", \"{2}\"",
                    domena, domenovyLogin, subsytem);
                throw;
            }
        }

        /// <summary>
        /// Zjištění, zda-li má daný uživatel oprávnění pro přístup do daného registru.
        /// </summary>
        /// <param name="domena">Doména.</param>
        /// <param name="domenovyLogin">Doménový login.</param>
        /// <param name="subsytem">Jméno subsystému.</param>
        /// <param name="application">Jméno aplikace.</param>
        /// <returns>TRUE - uživatel má oprávnění, jinak FALSE.</returns>
        public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application)
        {
            try
            {
                return runner.JeOpravnenProAplikaci(domena, domenovyLogin, subsytem, application);
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.JeOpravnenProAplikaci(\"{0}\", \"{1}\", \"{2}\", \"{3}\"",
                    domena, domenovyLogin, subsytem, application);
                throw;
            }
        }

        /// <summary>
        /// Zjištění stavu služeb v rámci ISZR správcem registrů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token.</param>
        /// <param name="kodAgenda">Agenda.</param>
        /// <param name="kodCinnost">Činnost.</param>
        /// <returns>Stav služeb (dostupných i nedostupných).</returns>
        public ISZRStatus DejStavSluzebISZR(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnost)
        {
            try
            {
                // The begin line is written before the remote work starts. A slow or hanging
                // runner call therefore shows up in the trace as a begin with no matching end.
                Trace.TraceInformation("IDM.Connector.DejStavSluzebISZR: begin");

                var ret = runner.DejStavSluzebISZR(prihlasovaciToken, kodAgenda, kodCinnost);

                // Reading ret.StavOK dereferences the result. If the runner returned null, this
                // line throws inside the try, so the null is logged and surfaces to the caller as
                // a NullReferenceException.
                Trace.TraceInformation(string.Format("IDM.Connector.DejStavSluzebISZR: stav: {0}", ret.StavOK));

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.DejStavSluzebISZR()");
                throw;
            }
            finally
            {
                // Finally runs after the return and also after the catch rethrows, so every begin
                // line gets an end line.
                Trace.TraceInformation("IDM.Connector.DejStavSluzebISZR: end");
            }
        }

        /// <summary>
        /// Informace o komponentě.
        /// </summary>
        /// <returns>Informace o komponentě.</returns>
        public ServiceInfoStatus ServiceInfo()
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.ServiceInfo: begin");

                // The result's NazevKomponenty and VerzeKomponenty are read for the trace line.
                // For a normal result these were set by the ServiceInfoStatus constructor inside
                // the code that created the object.
                var ret = runner.ServiceInfo();

                Trace.TraceInformation(string.Format("IDM.Connector.ServiceInfo: {0}, verze: {1}", ret.NazevKomponenty, ret.VerzeKomponenty));

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.ServiceInfo()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.ServiceInfo: end");
            }
        }

        /// <summary>
        /// Metoda pro logování chyby na úrovní custom wrappers, nejlépe na začátku metod.
        /// </summary>
        /// <param name="ex">Zalogovaná výjimka.</param>
        /// <param name="formatSource">Formátovací řetězec parametru Source.</param>
        /// <param name="formatSourceArgs">Parametr params s hodnotami pro 'formatSource'.</param>
        private void log(Exception ex, string formatSource, params object[] formatSourceArgs)
        {
            // A new ErrorLog is created for each failure. The format string and its arguments are
            // passed on unformatted, so ErrorLog decides how they are combined; for example,
            // "AuthService.SeznamRoliAplikace()" carries no arguments at all.
            new ErrorLog().WriteUnhandledException(ex, formatSource, formatSourceArgs);
        }

        public List<Fenix1UzivatelAplikaceRole> UzivatelAplikaceRole(int idUzivatel)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelAplikaceRole: begin");

                var ret = runner.UzivatelAplikaceRole(idUzivatel);

                // ret.Count assumes the runner returns a list. A null list throws here, inside the
                // try, and is then logged and rethrown; the same holds for the other three list
                // methods.
                Trace.TraceInformation($"IDM.Connector.UzivatelAplikaceRole: pocet: {ret.Count}");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelAplikaceRole()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelAplikaceRole: end");
            }
        }

        public List<Fenix1LoginUzivatel> SeznamUzivatelu()
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.SeznamUzivatelu: begin");

                // The list is returned to the caller as the same instance the runner produced;
                // this wrapper does not filter or copy it.
                var ret = runner.SeznamUzivatelu();

                Trace.TraceInformation($"IDM.Connector.SeznamUzivatelu: pocet: {ret.Count}");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.SeznamUzivatelu()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.SeznamUzivatelu: end");
            }
        }

        public List<Fenix1AplikaceInfo> SeznamAplikaci()
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.SeznamAplikaci: begin");

                var ret = runner.SeznamAplikaci();

                Trace.TraceInformation($"IDM.Connector.SeznamAplikaci: pocet: {ret.Count}");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.SeznamAplikaci()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.SeznamAplikaci: end");
            }
        }

        public List<Fenix1RoleAplikace> SeznamRoliAplikace(int idAplikace)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.SeznamRoliAplikace: begin");

                // idAplikace is passed through without validation, so any range checks are left to
                // the runner.
                var ret = runner.SeznamRoliAplikace(idAplikace);

                Trace.TraceInformation($"IDM.Connector.SeznamRoliAplikace: pocet: {ret.Count}");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.SeznamRoliAplikace()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.SeznamRoliAplikace: end");
            }
        }

        public bool ZapnoutAdAutentizaci(string domena)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.ZapnoutAdAutentizaci: begin");

                // The boolean from the runner is returned unchanged. This wrapper adds only
                // tracing and error logging around the call.
                var ret = runner.ZapnoutAdAutentizaci(domena);

                Trace.TraceInformation("IDM.Connector.ZapnoutAdAutentizaci: stav: {ret.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.ZapnoutAdAutentizaci()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.ZapnoutAdAutentizaci: end");
            }
        }

        public int UzivatelZalozit(string login, string heslo, string popis, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelZalozit: begin");

                // kodChyby is passed directly as the runner's out argument, which satisfies C#'s
                // rule that an out parameter is assigned before a normal return. If the runner
                // throws, the method exits by exception and the caller never observes kodChyby.
                var ret = runner.UzivatelZalozit(login, heslo, popis, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelZalozit: ID: {ret.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelZalozit()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelZalozit: end");
            }
        }

        public bool UzivatelSmazat(int idUzivatel, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelSmazat: begin");

                // Same out-parameter pattern as UzivatelZalozit. The bool result and kodChyby both
                // come from the runner, so success and error code are reported by the runner, not
                // interpreted here.
                var ret = runner.UzivatelSmazat(idUzivatel, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelSmazat: stav: {ret.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelSmazat()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelSmazat: end");
            }
        }

        public bool UzivatelPriraditAplikaci(int idUzivatel, int idAplikace, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikaci: begin");

                // Same pattern again: user and application IDs are forwarded unchanged, and
                // kodChyby receives the runner's error code.
                var ret = runner.UzivatelPriraditAplikaci(idUzivatel, idAplikace, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikaci: stav: {ret.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelPriraditAplikaci()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikaci: end");
            }
        }

        public bool UzivatelOdebratAplikaci(int idUzivatel, int idAplikace, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikaci: begin");

                // Mirrors UzivatelPriraditAplikaci with the runner's removal method. Logging on
                // failure records only the method name, not the IDs.
                var ret = runner.UzivatelOdebratAplikaci(idUzivatel, idAplikace, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikaci: stav: {ret.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelOdebratAplikaci()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikaci: end");
            }
        }

        public bool UzivatelPriraditAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikacniRoli: begin");

                // The role assignment also takes the application ID, so the runner receives all
                // three IDs unchanged and reports success and error code back through ret and
                // kodChyby.
                var ret = runner.UzivatelPriraditAplikacniRoli(idUzivatel, idAplikace, idRole, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikacniRoli: stav: {ret.ToString( , kodChyby: {kodChyby.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelPriraditAplikacniRoli()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelPriraditAplikacniRoli: end");
            }

        }

        public bool UzivatelOdebratAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out EnFenix1Chyba kodChyby)
        {
            try
            {
                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikacniRoli: begin");

                // Mirrors UzivatelPriraditAplikacniRoli with the runner's removal method.
                var ret = runner.UzivatelOdebratAplikacniRoli(idUzivatel, idAplikace, idRole, out kodChyby);

                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikacniRoli: stav: {ret.ToString( , kodChyby: {kodChyby.ToString(");

                return ret;
            }
            catch (Exception ex)
            {
                log(ex,
                    "AuthService.UzivatelOdebratAplikacniRoli()");
                throw;
            }
            finally
            {
                Trace.TraceInformation("IDM.Connector.UzivatelOdebratAplikacniRoli: end");
            }
        }
    }

    /// <summary>
    /// Only the three members marked DataMember travel in the service message. Summary is excluded
    /// and recomputed on each read.
    /// </summary>
    [System.Runtime.Serialization.DataContractAttribute()]
    public class ServiceInfoStatus
    {
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VerzeKomponenty { get; set; }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevKomponenty { get; set; }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string VerzeSouboru { get; set; }

        [System.Runtime.Serialization.IgnoreDataMember()]
        public string Summary
        {
            get
            {
                var sb = new System.Text.StringBuilder();
                sb.AppendFormat("Název komponenty: {0}", NazevKomponenty);
                sb.Append(Environment.NewLine);
                sb.AppendFormat("Verze komponenty: {0}", VerzeKomponenty);
                return sb.ToString();
            }
        }

        public ServiceInfoStatus()
        {
            // GetCallingAssembly returns the assembly of the method that invoked this constructor,
            // so the values describe whichever assembly executes the new ServiceInfoStatus() call.
            // When DataContractSerializer rebuilds the object from a message, it does not run
            // constructors, so the values come from the wire instead.
            var asm = Assembly.GetCallingAssembly();
            // Version is the assembly version from the assembly name, and Name is its simple name
            // without culture or key.
            VerzeKomponenty = asm.GetName().Version.ToString();
            NazevKomponenty = asm.GetName().Name;
            // The file version is read from the assembly's file on disk at asm.Location, which can
            // differ from the assembly version set just above.
            var version = System.Diagnostics.FileVersionInfo.GetVersionInfo(asm.Location);
            VerzeSouboru = version.FileVersion;
        }

    }
}
