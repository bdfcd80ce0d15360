/*
 * Runs scheduled jobs for one AIS code, chosen by flags in StartupParameters. The jobs are RPP
 * code-list and permission-matrix updates, RUIAN and ROB notification loading and processing,
 * filling RUIAN data from downloaded files, and a certificate expiry check that can mail the AIS
 * administrators. Zpracuj is the single public entry: it checks each flag in a fixed order, runs
 * the matching step and reports progress through the shared ConsoleLogger. The two RPP steps load
 * the RPP scheduler record, log in as its configured employee, call the service wrapper with the
 * resulting token, and save the completion time or the error back to that record. A failure in the
 * RPP, RUIAN-fill or ROB Fx login steps is rethrown, so flags later in the order are not processed
 * in that run.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Security.Cryptography.X509Certificates;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.VFR;
using Syvafen.KZR.ISZR;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Defaults = Syvafen.Core.Defaults;

namespace Syvafen.Scheduler
{
    public class Zpracovani
    {
        /// <summary>
        /// Parametry programu
        /// </summary>
        private StartupParameters _parametry;

        // konzole
        private ConsoleLogger _cl;

        /// <summary>
        /// Both references are kept as given and used by every step. Neither is checked here, so a
        /// null logger fails at the first write.
        /// </summary>
        public Zpracovani(ConsoleLogger cl, StartupParameters parametry)
        {
            _cl = cl;
            _parametry = parametry;
        }


        /// <summary>
        /// Aktualizuje ciselniky z RPP.
        /// </summary>
        private void aktualizujCiselnikyRPP()
        {
            // Loads the RPP scheduler record for this AIS code. A missing record surfaces as a
            // DataException wrapping the original, before any login is attempted and before
            // anything can be written to Chyba.
            IDM.Business.Scheduler scheduler = null;
            try
            {
                scheduler = new IDM.Business.Scheduler(_parametry.KodAis, enRegistr.RPP);
            }
            catch (NoSchedulerException ex)
            {
                throw new DataException("Chyba při načítání nastavení scheduleru.", ex);
            }

            // Everything below runs inside one try, so a failure at any step (login, service call
            // or save) is written to scheduler.Chyba before it is rethrown.
            try
            {
                // prihlaseni.
                // Scheduler muze byt spusten jeste pred prihlasenim uzivatele a pokud se zpracovava notifikace u ktere se jestje 
                // nevi, jake zpracovani vyvola, potom nelze pouzit prihlaseni uzivatele
                var authService = new AuthService();
                var session = new AppSession();
                PrihlasovaciToken tokenSluzby = null;
                // Both branches build the session and the service token from the same identity:
                // the domain account when it is initialized, otherwise the stored login and
                // password.
                if (scheduler.Zamestnanec.ADUzivatel.Inicializovan)
                {
                    session.PrihlasitDomenove(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login);
                    tokenSluzby = authService.AutentizacePodleActiveDir(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login, _parametry.KodAis);
                }
                else
                {
                    session.Prihlasit(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo);
                    tokenSluzby = authService.AutentizacePodleJmenaHesla(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo, _parametry.KodAis);
                }
                Instance.CreateSession(session);

                // The token obtained above is the only credential handed to the service wrapper,
                // and every RPP call in this method goes through zpracS.
                var zpracS = new ZpracovaniSluzebISZR(tokenSluzby);

                _cl.Write(false, Environment.NewLine + "ciselniky...");
                // Both strings are filled by the service calls through ref. They start empty, so
                // the checks below print only when a call wrote something. Only the 2023 variant
                // receives nezpracovaneAgendy, so with the older services that string stays empty
                // and its block is skipped.
                var duplicitniAgenda = string.Empty;
                var nezpracovaneAgendy = string.Empty;
                // sluzby_2023 on the scheduler record picks the service generation. Only the first
                // entry of SchedulerAgendaSeznam supplies the agenda and activity codes, both here
                // and in the permission update below.
                if (scheduler.sluzby_2023)
                {
                    zpracS.AktualizaceAgendACinnosti_2023(scheduler.synchroneAgendy, scheduler.SchedulerAgendaSeznam[0].KodAgenda, scheduler.SchedulerAgendaSeznam[0].KodCinnosti, ref duplicitniAgenda, ref nezpracovaneAgendy);
                }
                else
                {
                    zpracS.AktualizaceAgendACinnosti(scheduler.SchedulerAgendaSeznam[0].KodAgenda, scheduler.SchedulerAgendaSeznam[0].KodCinnosti, ref duplicitniAgenda);
                }
                if (duplicitniAgenda != string.Empty)
                {
                    _cl.Write(false, Environment.NewLine + "behem zpracovani byly zjisteny duplicitni agendy ");
                    _cl.Write(false, duplicitniAgenda);
                    _cl.Write(false, Environment.NewLine);
                }
                if (nezpracovaneAgendy != string.Empty)
                {
                    _cl.Write(false, Environment.NewLine + "Nezpracovane agendy ");
                    _cl.Write(false, nezpracovaneAgendy);
                    _cl.Write(false, Environment.NewLine);
                }
                _cl.Write(false, Environment.NewLine + "ciselniky...konec" + Environment.NewLine);

                _cl.Write(false, Environment.NewLine + "seznam opravneni..." + Environment.NewLine);
                if (scheduler.sluzby_2023)
                {
                    zpracS.AktualizaceOpravneni_2023(scheduler.SchedulerAgendaSeznam[0].KodAgenda, scheduler.SchedulerAgendaSeznam[0].KodCinnosti);
                }
                else
                {
                    zpracS.AktualizaceOpravneni(scheduler.SchedulerAgendaSeznam[0].KodAgenda, scheduler.SchedulerAgendaSeznam[0].KodCinnosti);
                }
                _cl.Write(false, Environment.NewLine + "seznam opravneni...konec" + Environment.NewLine);

                // Success stamps local time and clears Chyba, so an error left by an earlier
                // failed run is erased once a run completes. This method and aktualizujMaticiRPP
                // share the same RPP record, so whichever runs last decides what it holds.
                scheduler.PosledniDokonceni = DateTime.Now;
                scheduler.Chyba = null;
                scheduler.Ulozit();
            }
            catch (Exception ex)
            {
                _cl.Write(true, ex.ToString());

                // The stored message is capped at 1000 characters: a 1500-character message keeps
                // its first 1000, and a 200-character one is stored whole. The full text with its
                // stack trace goes only to the console log.
                scheduler.Chyba = ex.Message.Length > 1000 ? ex.Message.Substring(0, 1000) : ex.Message;
                scheduler.Ulozit();

                // The error is passed back to Zpracuj only after it is saved, so the flags that
                // follow there are not processed.
                throw (ex);
            }
        }


        /// <summary>
        /// Aktualizuje matici opravneni z RPP.
        /// </summary>
        private void aktualizujMaticiRPP()
        {
            // Follows the same load, login and error-recording sequence as aktualizujCiselnikyRPP
            // against the same RPP scheduler record. It makes a single matrix update call and has
            // no service-generation switch.
            IDM.Business.Scheduler scheduler = null;
            try
            {
                scheduler = new IDM.Business.Scheduler(_parametry.KodAis, enRegistr.RPP);
            }
            catch (NoSchedulerException ex)
            {
                throw new DataException("Chyba při načítání nastavení scheduleru.", ex);
            }

            try
            {
                // prihlaseni
                var authService = new AuthService();
                var session = new AppSession();
                PrihlasovaciToken tokenSluzby = null;
                if (scheduler.Zamestnanec.ADUzivatel.Inicializovan)
                {
                    session.PrihlasitDomenove(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login);
                    tokenSluzby = authService.AutentizacePodleActiveDir(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login, _parametry.KodAis);
                }
                else
                {
                    session.Prihlasit(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo);
                    tokenSluzby = authService.AutentizacePodleJmenaHesla(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo, _parametry.KodAis);
                }
                Instance.CreateSession(session);

                var zpracS = new ZpracovaniSluzebISZR(tokenSluzby);

                _cl.Write(false, Environment.NewLine + "matice opravneni...");
                // As in the code-list update, only the codes of the first agenda entry are passed.
                zpracS.AktualizaceMaticeOpravneni(scheduler.SchedulerAgendaSeznam[0].KodAgenda, scheduler.SchedulerAgendaSeznam[0].KodCinnosti);

                // Success clears any error left by a previous run and overwrites the completion
                // time set by the code-list step on the shared record.
                scheduler.PosledniDokonceni = DateTime.Now;
                scheduler.Chyba = null;
                scheduler.Ulozit();
            }
            catch (Exception ex)
            {
                _cl.Write(true, ex.ToString());

                scheduler.Chyba = ex.Message.Length > 1000 ? ex.Message.Substring(0, 1000) : ex.Message;
                scheduler.Ulozit();

                throw (ex);
            }
        }//aktualizujMaticiRPP


        /// <summary>
        /// Overi expiraci certifikatu pro dany AIS.
        /// </summary>
        /// <param name="idAis">ID AIS</param>
        /// <param name="pocetDnu1">Pocet dnu pred expiraci certifikatu - posilani e-mailu</param>
        /// <param name="pocetDnu2">Pocet dnu pred expiraci certifikatu - posilani e-mailu</param> 
        private void OvereniExpiraceCertifikatu(int idAis, int pocetDnu1, int pocetDnu2)
        {
            // posliMail collects the threshold rules below, and if any of them is true the mail is
            // sent.
            var posliMail = false;
            var dobaExpirace = 0;

            var certifikat = new Certifikat();
            certifikat.DejCertifikatAisu(idAis);
            // A missing certificate ends the check with a console note only: no mail is sent and
            // nothing is thrown.
            if (certifikat.Cert == null)
            {
                _cl.WriteLine(true, $"Certifikát pro AIS s kódem Ais = {_parametry.KodAis} nebyl nalezen.");
                _cl.WriteLine(true, $"Expiraci certifikátu pro AIS nelze ověřit.");
                return;
            }
            // The expiry is read as a local date-time string and parsed back with the current
            // culture. datumCertifikatu is that same moment cut to its date through a short-date
            // round trip.
            var expirace = Convert.ToDateTime(certifikat.GetCertifikat().GetExpirationDateString());
            var datumCertifikatu = Convert.ToDateTime(expirace.ToShortDateString());
            var datumDnesni = DateTime.Now;

            if (datumDnesni.Equals(datumCertifikatu))
                dobaExpirace = 0;
            // dobaExpirace is a whole-day count. After expiry it is minus the full days elapsed:
            // expired 2 days 5 hours ago gives -2, and 3 hours ago gives 0. Before expiry it
            // counts calendar days from today's date to the expiry date, so expiring tomorrow at
            // 09:00 gives 1 whatever the current hour.
            if (expirace.CompareTo(datumDnesni) < 0)
                dobaExpirace = (-1) * ((TimeSpan)(datumDnesni - expirace)).Days;
            else if (expirace.CompareTo(datumDnesni) == 0)
                dobaExpirace = ((TimeSpan)(datumDnesni - expirace)).Days;
            else
                dobaExpirace = ((TimeSpan)(datumCertifikatu - datumDnesni.Date)).Days;

            // Example with pocetDnu1 = 30 and pocetDnu2 = 14: 27 days left mails (within 5 days
            // below the first limit), 20 does not, 12 mails (within 5 below the second), 8 does
            // not, and 7 or fewer mails whenever it is below the second limit.
            if (dobaExpirace > 0)
            {
                if (dobaExpirace <= pocetDnu1 && dobaExpirace > pocetDnu2 && pocetDnu1 - dobaExpirace <= 5)
                    posliMail = true;

                if (dobaExpirace <= pocetDnu2 && pocetDnu2 - dobaExpirace <= 5)
                    posliMail = true;

                if (dobaExpirace < pocetDnu2 && dobaExpirace <= 7)
                    posliMail = true;
            }
            // An expired certificate, or one expiring today, always triggers the mail whatever the
            // limits are.
            if (dobaExpirace <= 0)
                posliMail = true;

            _cl.WriteLine(true, "Datum kontroly expirace certifikátu: " + datumDnesni.ToShortDateString());
            _cl.WriteLine(true, "Certifikat je platny do: " + Convert.ToDateTime(certifikat.GetCertifikat().NotAfter).ToString());
            // Only a positive count that matches none of the rules avoids the mail, and that case
            // is logged as a valid certificate.
            if (posliMail)
                OdeslatEmailKontrolyExpiraceCertifikatu(idAis, dobaExpirace, datumDnesni, certifikat);
            else
                _cl.WriteLine(true, $"E-mail s vysledkem kontroly nebyl odeslán (certifikát je platný) ...");
        }


        /// <summary>
        /// Odesle e-mail s vysledkem kontroly expirace certifikatu pro dany AIS
        /// </summary>
        /// <param name="idAis">ID AIS</param>
        /// <param name="dobaExpirace">Doba do expirace certifikatu (&lt;0 je dnu po expiraci certifikatu)</param>
        /// <param name="datumDnesni">Datum kontroly</param>
        /// <param name="certifikat">Certifikat</param>
        private void OdeslatEmailKontrolyExpiraceCertifikatu(int idAis, int dobaExpirace, DateTime datumDnesni,
            Certifikat certifikat)
        {
            // Recipients are the Mail addresses of the employees behind every AIS user flagged
            // JeAdmin. Non-admin users are skipped, and duplicate addresses are kept as listed.
            List<string> seznamAdmAis = new List<string>();
            var cert = certifikat.GetCertifikat();
            var ais = new Ais(idAis);

            //Nejdrive musi z databaze nacist mailovou adresu vsech uzivatele daneho AIS
            //pro ktere je nastavena role Admin
            var seznamUzivatelu = ais.GetAllUzivatel();
            foreach (Uzivatel uzivatel in seznamUzivatelu)
            {
                if (uzivatel.JeAdmin)
                {
                    var zam = new Zamestnanec(uzivatel.IdZamestnanec);
                    seznamAdmAis.Add(zam.Mail);
                }
            }

            // With no admins the method throws instead of returning, so the DataException leaves
            // OvereniExpiraceCertifikatu and Zpracuj and stops the remaining flags.
            if (seznamAdmAis.Count == 0)
                throw new DataException($"Pro AIS '{ais.KodAis.ToString() + " " + ais.Nazev}' nebyly nalezeny žádné e-mailové adresy uživatelů s rolí Administrátor.");

            var ovm = new OVM(ais.IdOvm);
            // The mail object is built for the AIS's OVM id and carries the admin list as its
            // recipients.
            var mail = new Core.Business.Mail(ais.IdOvm);
            mail.Adresati = seznamAdmAis;
            //posilani mailu
            _cl.WriteLine(true, $"Odesíláni e-mailu...");
            // nolTab ends each body line, and doubled it leaves a blank line between sections.
            var nolTab = "\t\n";
            var mailSubject = $"Helios Administrace - ověření expirace certifikátu pro AIS '{ais.Nazev}' (kód AIS: {ais.KodAis})";
            var telo = string.Empty;
            // Subject and opening line follow the sign of dobaExpirace. Zero and negative counts
            // replace the default subject; a positive count keeps it and states the remaining
            // days, so 3 gives "3 dny".
            if (dobaExpirace == 0)
            {
                mailSubject = $"Helios Administrace - dnes uplynula/uplyne doba platnosti certifikátu pro AIS '{ais.Nazev}' (kód AIS: {ais.KodAis})";
                telo = $"Certifikátu pro AIS '{ais.Nazev.Trim()}' dnes uplynula doba platnosti !!!{nolTab}{nolTab}";
            }
            else if (dobaExpirace < 0)
            {
                mailSubject = $"Helios Administrace - neplatný certifikát pro AIS '{ais.Nazev}' (kód AIS: {ais.KodAis})";
                telo = $"Certifikát pro AIS '{ais.Nazev.Trim()}' NENÍ platný {(-1 * dobaExpirace).ToString()} dnů !!!{nolTab}{nolTab}";
            }
            else if (dobaExpirace > 0)
                telo = $"Certifikátu pro AIS '{ais.Nazev.Trim()}' zbývá do konce platnosti {dobaExpirace.ToString()} {DnySlovy(dobaExpirace)} !!!{nolTab}{nolTab}";

            // The certificate details appended from here on are the same in every case.
            telo = telo + $"Datum kontroly expirace certifikátu: {datumDnesni.ToShortDateString()}{nolTab}{nolTab}";
            telo = telo + $"Certifikát:{nolTab}";
            telo = telo + $"Sériové číslo: {cert.SerialNumber}{nolTab}";
            telo = telo + $"Vystavitel: {cert.Issuer.Trim()}{nolTab}";
            telo = telo + $"Platnost od: {Convert.ToDateTime(cert.NotBefore).ToString()}{nolTab}";
            telo = telo + $"Platnost do: {Convert.ToDateTime(cert.NotAfter).ToString()}{nolTab}";
            telo = telo + $"Subjekt: {cert.Subject}{nolTab}{nolTab}";
            telo = telo + $"Popis certifikátu v aplikaci HELIOS Administrace: {certifikat.Popis}{nolTab}{nolTab}{nolTab}";
            telo = telo + $"Pro získání nového certifikátu použijte postup uveřejněný na stránkách Správy základních registrů www.szrcr.cz.";

            // A failed send is logged with its message and any inner message, and the method then
            // returns normally. Unlike a missing admin list, it does not stop the job.
            try
            {
                Core.Business.SmtpMail.OdeslatMail(mail, telo, mailSubject);
            }
            catch (Exception ex)
            {
                var strVysledek = "chyba pri odesilani e-mailu:" + System.Environment.NewLine + ex.Message;
                strVysledek += ex.InnerException == null ? "" : System.Environment.NewLine + ex.InnerException.Message;
                _cl.WriteLine(true, strVysledek);
                _cl.WriteLine(true, $"E-mail s vysledkem kontroly NEBYL odeslán ...");
                return;
            }
            _cl.WriteLine(true, $"E-mail s vysledkem kontroly byl odeslán ...");
        }

        /// <summary>
        /// Picks the Czech word for a day count: 1 gives den, 2 to 4 give dny, and anything else,
        /// including 0, 5 and negatives, gives dnů. From the mail body it receives only positive
        /// counts.
        /// </summary>
        private string DnySlovy(int pocet)
        {
            var slovoDny = "dnů";
            if (pocet == 1)
                slovoDny = "den";
            else if (pocet >= 2 && pocet<= 4)
                slovoDny = "dny";
            return slovoDny;
        }

        /// <summary>
        /// Cely job.
        /// </summary>
        public bool Zpracuj()
        {
            _cl.DisplayEmptyLine();
            _cl.SetConsoleColor(ConsoleColor.Green);

            // bylaVykonana turns true once any flag is acted on, even the ROS flag that only
            // prints a notice. It is the return value, and if it is still false at the end the
            // help screen is shown.
            bool bylaVykonana = false;

            // One notification service instance is shared by all RUIAN and ROB steps in this run.
            var kzrService = new ZpracovaniNotifikaci();

            if (_parametry.AktualizujCiselnikyRPP)
            {
                _cl.Write(true, "Aktualizace číselníků z RPP...");
                this.aktualizujCiselnikyRPP();
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            if (_parametry.AktualizujMaticiRPP)
            {
                _cl.Write(true, "Aktualizace matice z RPP...");
                this.aktualizujMaticiRPP();
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }
            
            // Either RUIAN flag starts one combined load. The second argument is false when
            // NactiNotifikaceRUIAN is set and null when only NactiVoRUIAN is set.
            if (_parametry.NactiNotifikaceRUIAN | _parametry.NactiVoRUIAN)
            {
                _cl.Write(true, "Nacitani notifikaci RUIAN...");
                kzrService.NactiSouboryRuian(_parametry.KodAis, _parametry.NactiNotifikaceRUIAN ? (bool?) false : null, _parametry.NactiVoRUIAN);
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            // stahnuti souboru RUIAN
            if (_parametry.StahniSouboryRUIAN)
            {
                _cl.Write(true, "Stahovani aktualizacnich souboru RUIAN...");
                kzrService.StahniSouboryRuian(_parametry.KodAis);
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            // Naplneni DB ze stazenych souboru RUIAN
            if (_parametry.NaplnDataRUIAN)
            {
                _cl.WriteLine(true, "Aktualizace dat RUIAN ze stažených souborů...");
                try
                {
                    // Files are taken from the RUIAN directory in the application config, as
                    // selected by DejSouboryObci, and processed one by one in the order returned.
                    var konverze = new Konverze(_cl.SouborLogovani);
                    var appConfig = new ApplicationConfig();

                    var directory = new DirectoryInfo(appConfig.AdresarSouboruRUIAN);
                    FileInfo[] aVfr = konverze.DejSouboryObci(directory);

                    _cl.SetConsoleColor(ConsoleColor.DarkYellow);

                    // The connection is used here only to show which RUIAN database the files are
                    // written to.
                    var connRuian = DataConnector.GetInstance(SQLConfig.enUloziste.RUIAN);
                    _cl.WriteLine(true, "Uloziste RUIAN: {0}", connRuian.Database.DisplayText);
                    _cl.WriteLine(true, $"Nacteno {aVfr.Count()} souboru");

                    // pruchod souboru a zpracovani
                    int i = 0;
                    // i is the 1-based position shown in the progress line, e.g. "3 z 10".
                    foreach (var file in aVfr)
                    {
                        i++;
                        _cl.WriteToConsoleWindow(true, $"Zpracovavam soubor {i} z {aVfr.Count()} ({file.Name})");
                        konverze.ZpracujSoubor(file, true, true);
                        _cl.WriteLineToConsoleWindow(false, " - soubor zpracovan");
                    }
                    _cl.SetConsoleColor(ConsoleColor.Green);
                    _cl.WriteLine(true, "Aktualizace dat RUIAN ze stažených souborů... hotovo.");
                }
                catch (Exception eRuian)
                {
                    // On any failure the RUIAN scheduler record, not the RPP one, gets the
                    // server's time as PosledniDokonceni and the capped message as Chyba. Unlike
                    // the RPP steps, the completion time is written here on failure, and success
                    // writes nothing to the record.
                    IDM.Business.Scheduler scheduler;
                    try
                    {
                        scheduler = new IDM.Business.Scheduler(_parametry.KodAis, enRegistr.RUIAN);
                    }
                    catch (NoSchedulerException ex)
                    {
                        Trace.TraceError($"Create Sheduler Error {ex}");
                        // If the record cannot be loaded, the DataException thrown here replaces
                        // the RUIAN error as the exception that leaves Zpracuj.
                        throw new DataException("Chyba při načítání nastavení scheduleru.", ex);
                    }

                    Trace.TraceError($"ZpracovaniNotifikac.NactiSouboryRuia Error {eRuian}");
                    scheduler.PosledniDokonceni = DataConnector.GetInstance().getServerDateTime();
                    scheduler.Chyba = eRuian.Message.Length > 1000 ? eRuian.Message.Substring(0, 1000) : eRuian.Message;
                    scheduler.Ulozit();

                    // throw; passes on the original exception with its stack trace after the
                    // record has been saved.
                    throw;
                }

                // This line is reached only when every file was processed without an exception.
                bylaVykonana = true;
            }

            // The four ROB flags are independent and may all run in one call, in this order: load,
            // load AISV, load and process, then process.
            if (_parametry.NactiNotifikaceROB)
            {
                _cl.Write(true, "Nacitani notifikaci ROB...");
                kzrService.NactiNotifikaceROB(_parametry.KodAis);
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            if (_parametry.NactiNotifikaceROBAisv)
            {
                _cl.Write(true, "Nacitani notifikaci ROB AISV...");
                kzrService.NactiNotifikaceROBAisv(_parametry.KodAis);                
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            if (_parametry.NactiAZpracujNotifikaceROB)
            {
                _cl.Write(true, "Kompletní načtení a zpracování notifikací ROB...");
                kzrService.NactiAZpracujNotifikaceROB(_parametry.KodAis);
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            if (_parametry.ZpracujNotifikaceROB)
            {
                _cl.Write(true, "Zpracovani notifikaci ROB...");
                kzrService.ZpracujNotifikaceROB2(_parametry.KodAis);
                _cl.WriteLine(false, "hotovo.");
                bylaVykonana = true;
            }

            // ROS processing only prints a notice, yet it still counts as an action performed.
            if (_parametry.ZpracujNotifikaceROS)
            {
                _cl.Write(true, $"Notifikace ROS zrušeny");
                bylaVykonana = true;
            }

            if (_parametry.ZjistiExpiraciCertifikatu)
            {
                _cl.Write(true, "Ověření expirace certifikátu pro AIS ..." + System.Environment.NewLine);
                // Z kodu ais je nutne zjistit idAis
                var aisData = new AisData();
                // Defaults.DefaultInt marks an unknown or no-longer-valid AIS code. That case is
                // logged and the step still counts as done.
                var idAis = aisData.GetIdAisByCode(_parametry.KodAis);
                if (idAis == Defaults.DefaultInt)
                {
                    _cl.WriteLine(true, $"Nelze zjistit idAis pro kód Ais = {_parametry.KodAis}. AIS neexistuje nebo uz neni platny.");
                    _cl.WriteLine(true, $"Expiraci certifikátu pro AIS nelze ověřit.");
                }
                else
                {
                    new Ais(idAis);
                    OvereniExpiraceCertifikatu(idAis, _parametry.PocetDnu01, _parametry.PocetDnu02);
                }
                _cl.WriteLine(true, $"Ověření expirace certifikátu pro AIS - hotovo");
                bylaVykonana = true;
            }
            // The service returns its messages through result, and each is printed on its own
            // line. A failure prints the exception in red, restores the colour and is rethrown, so
            // the return value is never reached.
            if (_parametry.PrihlasNotifikaceFxROB)
            {
                _cl.Write(true, "Prvotní přihlášení k notifikacím do AISV - Fenix ROB...");
                try
                {
                    kzrService.PrihlasNotifikaceFxROB(_parametry.KodAis, out List<string> result);
                    foreach (var s in result)
                    {
                        _cl.WriteLine(true, s);
                    }
                    _cl.WriteLine(false, "hotovo.");
                }
                catch (Exception ex)
                {
                    _cl.WriteLine(false, "chyba.");
                    _cl.SetConsoleColor(ConsoleColor.Red);
                    _cl.WriteLine(true, ex.ToString());
                    _cl.ResetConsoleColor();
                    throw;
                }
                
                bylaVykonana = true;
            }

            // When no flag was set, the help text is shown and false is returned to the caller.
            if (!bylaVykonana)
            {
                _cl.SetConsoleColor(ConsoleColor.Red);
                _cl.WriteLine(true, "Nebyla provedena žádná akce");
                _cl.ResetConsoleColor();
                _cl.DisplayEmptyLine();
                _cl.DisplayHelp();
            }

            return bylaVykonana;

        }

    }//class
}//namespace
