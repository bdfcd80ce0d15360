/*
 * Collects static helpers for the IDM business layer. They cover lazily loaded application
 * settings, conversion between space-separated permission names and their summed flag value, and
 * the common request header for ISZR web-service calls. They also cover employee sign-in lookups,
 * a date-interval overlap test, event names and the assembly's file version. The
 * VytvorZadostInfoWS overloads share one path: check the sign-in certificate, set the SOAP
 * client's certificate, URL, timeout and TLS, load the AIS and its OVM, then fill the request and
 * create a log entry whose time becomes the request time. All callers share one settings object,
 * created on first read through aplConfig.
 */
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.AD;
using Syvafen.IDM.ISZR;
using Syvafen.IDM.ISZR.Interfaces;
using System;
using System.Diagnostics;
using System.Reflection;
using System.Text;
using System.Web.Services.Protocols;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Statická třída pro datovou vrstvu projektu IDM.
    /// </summary>
    public static class Spol
    {
        /// <summary>
        /// Na ApplicationConfig jsou ukládány potřebné parametry, které jsou načteny v connection stringu.
        /// </summary>
        private static ApplicationConfig _aplConfig;
        /// <summary>
        /// Creates the settings object on the first read and returns the same instance afterwards.
        /// Code that reads _aplConfig directly depends on this property having been read earlier.
        /// </summary>
        private static ApplicationConfig aplConfig
        {
            get
            {
                if (_aplConfig == null)
                {
                    readConfiguration();
                }
                return _aplConfig;
            }
        }

        /// <summary>
        /// Spol konstruktor
        /// </summary>
        private static void readConfiguration()
        {
            // Only replaces the shared settings object; the two trace lines bracket its
            // construction, so a slow or failing settings load shows up in the trace.
            Trace.TraceInformation("IDM.Spol.ctor - enter");
            _aplConfig = new ApplicationConfig();
            Trace.TraceInformation("IDM.Spol.ctor - return");
        }

        /// <summary>
        /// Builds the service address as the configured base URL, a slash and the service code,
        /// with ?async appended for asynchronous calls; for base B and code K, an async call gets
        /// B/K?async. Any failure, including one raised while the settings are first loaded, is
        /// rethrown as DataException with the cause attached.
        /// </summary>
        private static string DatAdresuUrlWeboveSluzby(string kodSluzby, bool jeAsync)
        {
            string url = "";

            try
            {
                // Reading aplConfig here is what loads the shared settings the first time.
                url = aplConfig.EGonURL + "/" + kodSluzby;

                if (jeAsync)
                {
                    url += "?async";
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při sestavení URL webové služby.", ex);
            }

            return url;
        }

        /// <summary>
        /// Převod seznamu textových hodnot oprávnění na číselný vyjádřující jejich souhrnnou hodnotu
        /// </summary>
        /// <param name="opravneni">Seznam textových hodnot oprávnění oddělených mezerou</param>
        /// <param name="registr">Typ registru</param>
        /// <returns>Celočíselná hodnota oprávnění</returns>

        public static int SlozHodnotuOpravneni(string opravneni, enRegistr registr)
        {
            // Each space-separated token is parsed case-insensitively against the register's
            // permission enum, and its numeric value is added to the total; for two known names
            // whose values are 1 and 4, the result is 5. A repeated name is added again, because
            // the values are summed rather than OR-ed. A null string throws on Split.
            int vysledek = 0;
            string[] seznam;

            seznam = opravneni.Split(' ');

            foreach (string s in seznam)
            {
                // Tokens that are not enum names, including the empty tokens left by consecutive
                // spaces, make Enum.Parse throw ArgumentException. The empty catch swallows it, so
                // such a token adds nothing.
                try
                {
                    switch (registr)
                    {
                        case enRegistr.ROB:
                            vysledek += (int)(enOpravneniROB)Enum.Parse(typeof(enOpravneniROB), s, true);
                            break;
                        case enRegistr.ROS:
                            vysledek += (int)(enOpravneniROS)Enum.Parse(typeof(enOpravneniROS), s, true);
                            break;
                        // RUIAN and RPP tokens, like tokens for any register not listed, leave the
                        // total unchanged, so such a call returns 0.
                        case enRegistr.RUIAN:
                            break;
                        case enRegistr.RPP:
                            break;
                    }
                }
                catch (ArgumentException)
                {
                }
            }

            return vysledek;
        }

        /// <summary>
        /// Převod číselné hodnoty vyjadřující souhrnnou hodnotu oprávnění na seznam textových hodnot
        /// </summary>
        /// <param name="vycetOpravneni">Číselná hodnota oprávnění</param>
        /// <param name="registr">Typ registru</param>
        /// <returns>Seznam textových hodnot oprávnění oddělený mezerou</returns>
        public static string DejAutorizaceInfo(int vycetOpravneni, enRegistr registr, string verze = "")
        {
            // Only ROB, ROS, RPP and AISEO produce names; for any other register, the result is
            // just the version text.
            StringBuilder sb = new StringBuilder();

            if (registr == enRegistr.ROB)
            {
                enOpravneniROB oprav = (enOpravneniROB)vycetOpravneni;

                foreach (enOpravneniROB flag in Enum.GetValues(typeof(enOpravneniROB)))
                {
                    // HasFlag is true when every bit of the member is set in the value. A member
                    // that combines several bits is therefore listed whenever all of them are set,
                    // and any member whose value is 0 is listed for every input.
                    if (oprav.HasFlag(flag))
                    {
                        sb.Append(flag.ToString() + " ");
                    }
                }
            }

            if (registr == enRegistr.ROS)
            {
                enOpravneniROS oprav = (enOpravneniROS)vycetOpravneni;

                foreach (enOpravneniROS flag in Enum.GetValues(typeof(enOpravneniROS)))
                {
                    if (oprav.HasFlag(flag))
                    {
                        sb.Append(flag.ToString() + " ");
                    }
                }
            }

            if (registr == enRegistr.RPP)
            {
                enOpravneniRPP oprav = (enOpravneniRPP)vycetOpravneni;

                foreach (enOpravneniRPP flag in Enum.GetValues(typeof(enOpravneniRPP)))
                {
                    if (oprav.HasFlag(flag))
                    {
                        sb.Append(flag.ToString() + " ");
                    }
                }
            }

            if (registr == enRegistr.AISEO)
            {
                enOpravneniAISEO oprav = (enOpravneniAISEO)vycetOpravneni;

                foreach (enOpravneniAISEO flag in Enum.GetValues(typeof(enOpravneniAISEO)))
                {
                    if (oprav.HasFlag(flag))
                    {
                        sb.Append(flag.ToString() + " ");
                    }
                }
            }

            //Verze nebube zobrazovana v žádném vstupu.
            //Pokud existuj ina verze - tak doplnime za rozepsana oprávnení danou verzi.
            sb.Append(verze);

            // Each name was written with a trailing space. Trim removes the last one, or the final
            // separator when the version text is empty, so 3 with members A=1 and B=2 and no
            // version gives "A B".
            return sb.ToString().Trim();
        }

        /// <summary>
        /// Overload without agenda and activity codes: the request gets no agenda fields, and the
        /// log entry receives empty strings for them.
        /// </summary>
        public static IZadostInfoIszrType VytvorZadostInfoWS(PrihlasovaciToken prihlasovaciToken, string kodOvm, enRegistr? registr, string duvodUcel,
                                                    string kodSluzby, bool jeAsync, SoapHttpClientProtocol sluzbaISZR)
        {
            //Kontrola platnosti certifikátu
            if (Convert.ToDateTime(prihlasovaciToken.GetCertifikat().GetExpirationDateString()).CompareTo(DateTime.Now) < 0)
            {
                // Stops before any client setup when the token's certificate expiry, parsed from
                // its date string with the current culture, is earlier than the local time.
                throw new DataException(String.Format("Aktuálně platný Ais s kódem {0} nemá platný certifikát.", prihlasovaciToken.KodAis));
            }

            // Attaches the sign-in certificate so the SOAP client presents it as its client
            // certificate when connecting.
            sluzbaISZR.ClientCertificates.Add(prihlasovaciToken.GetCertifikat());

            // This call reads the aplConfig property, which loads the shared settings. The next
            // line reads _aplConfig directly and relies on that having happened, so the two lines
            // must stay in this order.
            sluzbaISZR.Url = DatAdresuUrlWeboveSluzby(kodSluzby, jeAsync);

            // The configured value is multiplied by 1000 because Timeout takes milliseconds; a
            // setting of 30 gives 30000.
            sluzbaISZR.Timeout = _aplConfig.EGonTimeout * 1000;

            DateTime currentServerDateTime = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry).getServerDateTime();
            // The non-short-circuit | evaluates both sides. TLS 1.2 is forced when the URL
            // contains the fixed host name or the database server's year is past the fixed
            // threshold.
            if (sluzbaISZR.Url.Contains("egon.gov.cz") | currentServerDateTime.Year > 2017)
            {
                // ServicePointManager.SecurityProtocol is process-wide, so this setting applies to
                // every later connection the process opens, not only to this client.
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;
            }

            IZadostInfoIszrType zadostWS = new ZadostInfoIszrType();

            //Načtení AIS z prihlasovaciho AIS
            Ais ais = new Ais();
            ais.FillObjectByAisCode(prihlasovaciToken.KodAis);
            // The AIS is looked up by the token's AIS code. A missing or no longer valid AIS
            // aborts the request with DataException, and so does a missing or invalid OVM of that
            // AIS.
            if (!ais.Exists() | !ais.JeAktualnePlatny)
            {
                throw new DataException(String.Format("Aktuálně platný Ais s kódem {0} nebyl nalezen.", prihlasovaciToken.KodAis));
            }

            if (!ais.Ovm.Exists() | !ais.Ovm.JeAktualnePlatny)
            {
                throw new DataException(String.Format("Aktuálně platný OVM pro AIS s kódem {0} nebyl nalezen.", prihlasovaciToken.KodAis));
            }

            // One new GUID identifies the request both in the outgoing header and in the log entry
            // created below, so the two can be matched.
            Guid identifikatorZadosti = Guid.NewGuid();
            zadostWS.AgendaZadostId = identifikatorZadosti.ToString();
            zadostWS.Ovm = ais.Ovm.KodOVM;                     //OVM žadatele
            zadostWS.Subjekt = ais.Ovm.KodOVM;                 //Uživatel, pro nějž je požadavek proveden
            zadostWS.Uzivatel = Convert.ToString(prihlasovaciToken.IdZamestnanec);//Osoba, která vyvolala aplikaci, která data potřebuje
            zadostWS.DuvodUcel = duvodUcel;
            zadostWS.Ais = ais.KodAis;
            zadostWS.AisSpecified = true;

            // The event type defaults to reading the asynchronous queue and is replaced only for
            // ROB, ROS, RUIAN and RPP. A null register, or any other value such as AISEO, keeps
            // the default.
            enTypUdalosti udalost = enTypUdalosti.NacteniAsynchronniFronty;

            if (registr != null)
            {
                switch (registr)
                {
                    case enRegistr.ROB: udalost = enTypUdalosti.DataROB; break;
                    case enRegistr.ROS: udalost = enTypUdalosti.DataROS; break;
                    case enRegistr.RUIAN: udalost = enTypUdalosti.DataRUIAN; break;
                    case enRegistr.RPP: udalost = enTypUdalosti.DataRPP; break;
                }
            }

            // The request time is taken from the log entry instead of the clock, so the header and
            // the log carry the same timestamp.
            LogProvozni logProvozni = new LogProvozni(prihlasovaciToken, "", "", udalost, "", kodSluzby, identifikatorZadosti);
            zadostWS.CasZadosti = logProvozni.DatumZadosti;
            
            return zadostWS;
        }

        /// <summary>
        /// Vytvoří instance ZadostInfoType mající obsazeny prvky shodné pro všechny požadavky na ISZR
        /// </summary>
        /// <param name="registr">Registr, z kterého mají být data načtena</param>
        /// <param name="duvodUcel">Důvod požadavku na ISZR</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        /// <returns></returns>
        public static IZadostInfoIszrType VytvorZadostInfoWS(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnosti, enRegistr? registr, string duvodUcel,
                                                    string kodSluzby, bool jeAsync, SoapHttpClientProtocol sluzbaISZR)
        {
            //Kontrola platnosti certifikátu
            if (Convert.ToDateTime(prihlasovaciToken.GetCertifikat().GetExpirationDateString()).CompareTo(DateTime.Now) < 0)
            {
                throw new DataException(String.Format("Aktuálně platný Ais s kódem {0} nemá platný certifikát.", prihlasovaciToken.KodAis));
            }

            sluzbaISZR.ClientCertificates.Add(prihlasovaciToken.GetCertifikat());

            sluzbaISZR.Url = DatAdresuUrlWeboveSluzby(kodSluzby, jeAsync);

            // As in the first overload, this depends on the URL call just above having loaded the
            // shared settings.
            sluzbaISZR.Timeout = _aplConfig.EGonTimeout * 1000;

            DateTime currentServerDateTime = DataConnector.GetInstance(SQLConfig.enUloziste.VnitrniRegistry).getServerDateTime();
            if (sluzbaISZR.Url.Contains("egon.gov.cz") | currentServerDateTime.Year > 2017)
            {
                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12;
            }

            IZadostInfoIszrType zadostWS = new ZadostInfoIszrType();

            //Načtení AIS z prihlasovaciho AIS
            Ais ais = new Ais();
            ais.FillObjectByAisCode(prihlasovaciToken.KodAis);
            if (!ais.Exists() | !ais.JeAktualnePlatny)
            {
                throw new DataException(String.Format("Aktuálně platný Ais s kódem {0} nebyl nalezen.", prihlasovaciToken.KodAis));
            }

            if (!ais.Ovm.Exists() | !ais.Ovm.JeAktualnePlatny)
            {
                throw new DataException(String.Format("Aktuálně platný OVM pro AIS s kódem {0} nebyl nalezen.", prihlasovaciToken.KodAis));
            }

            Guid identifikatorZadosti = Guid.NewGuid();
            zadostWS.AgendaZadostId = identifikatorZadosti.ToString();
            zadostWS.Ovm = ais.Ovm.KodOVM;                     //OVM žadatele
            zadostWS.Subjekt = ais.Ovm.KodOVM;                 //Uživatel, pro nějž je požadavek proveden
            // Unlike the overload without these parameters, the agenda code and activity code are
            // sent in the request and are also passed to the log entry below.
            zadostWS.Agenda = kodAgenda;
            zadostWS.AgendovaRole = kodCinnosti;
            zadostWS.Uzivatel = Convert.ToString(prihlasovaciToken.IdZamestnanec);//Osoba, která vyvolala aplikaci, která data potřebuje
            zadostWS.DuvodUcel = duvodUcel;
            zadostWS.Ais = ais.KodAis;
            zadostWS.AisSpecified = true;

            enTypUdalosti udalost = enTypUdalosti.NacteniAsynchronniFronty;

            if (registr != null)
            {
                switch (registr)
                {
                    case enRegistr.ROB: udalost = enTypUdalosti.DataROB; break;
                    case enRegistr.ROS: udalost = enTypUdalosti.DataROS; break;
                    case enRegistr.RUIAN: udalost = enTypUdalosti.DataRUIAN; break;
                    case enRegistr.RPP: udalost = enTypUdalosti.DataRPP; break;
                }
            }

            LogProvozni logProvozni = new LogProvozni(prihlasovaciToken, kodAgenda, kodCinnosti, udalost, "", kodSluzby, identifikatorZadosti);
            zadostWS.CasZadosti = logProvozni.DatumZadosti;
            
            return zadostWS;
        }

        public static IZadostInfoIszrType VytvorZadostInfoWS(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, string duvodUcel,
                                                    string kodSluzby, bool jeAsync, SoapHttpClientProtocol sluzbaISZR)
        {
            // Takes the agenda code, activity code and register from the authorization token and
            // delegates to the overload with explicit codes; a null token throws
            // NullReferenceException here.
            return VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken.KodAgenda, autorizacniToken.KodCinnosti, autorizacniToken.Registr, duvodUcel, kodSluzby, jeAsync, sluzbaISZR);
        }

        

        /// <summary>
        /// Vrátí instanci Zamestnance na základě AD uživatele a načtených parametrů z IDM
        /// </summary>
        /// <param name="UzivatelActiveDirectory">Instance AD uživatele.</param>
        /// <returns></returns>
        public static Zamestnanec PrihlasitZamestnance(ActiveDirectoryUser UzivatelActiveDirectory)
        {
            // A null AD user returns null without writing a trace line.
            if (UzivatelActiveDirectory != null)
            {
                // POZOR, KLÍÈOVÉ MÍSTO - nutno po zmìnách upravit podle kontrétní implementace aplikace.
                TraceLog TraceLog = new TraceLog();
                Zamestnanec Zamestnanec = new Zamestnanec(UzivatelActiveDirectory);
                // Exists reports whether the employee built from the AD account was found in IDM.
                // Success and failure are both traced, the failure as an error line, and a failure
                // returns null.
                if (Zamestnanec.Exists())
                {
                    TraceLog.TraceAction(string.Format("Employee with AD login {0} was successfully authenticated as {1}.", UzivatelActiveDirectory.CelyLogin, Zamestnanec.CeleJmeno), "Spol.Login");
                    return Zamestnanec;
                }
                else
                {
                    TraceLog.TraceAction(string.Format("Employee with AD login {0} authentication failed. User doesn't exists in IDM.", UzivatelActiveDirectory.CelyLogin), "Spol.Login", enTraceLineType.ExceptionError);
                }
            }
            return null;
        }

        /// <summary>
        /// Vrátí instanci Zamestnance na základě jména a hesla
        /// </summary>
        /// <param name="PrihlasovaciJmeno"></param>
        /// <param name="PrihlasovaciHeslo"></param>
        /// <returns></returns>
        public static Zamestnanec PrihlasitZamestnance(string PrihlasovaciJmeno, string PrihlasovaciHeslo)
        {
            // The block runs when either value is non-empty, so an empty name with a non-empty
            // password still attempts the lookup. Only two empty strings return null at once, with
            // no trace; null values are not equal to the empty string and also proceed.
            if (PrihlasovaciJmeno != "" || PrihlasovaciHeslo != "")
            {
                // POZOR, KLÍÈOVÉ MÍSTO - nutno po zmìnách upravit podle kontrétní implementace aplikace.
                TraceLog TraceLog = new TraceLog();
                Zamestnanec Zamestnanec = new Zamestnanec(PrihlasovaciJmeno, PrihlasovaciHeslo);
                if (Zamestnanec.Exists())
                {
                    TraceLog.TraceAction(string.Format("Employee with username {0} was successfully authenticated as {1}.", PrihlasovaciJmeno, Zamestnanec.CeleJmeno), "Spol.Login");
                    return Zamestnanec;
                }
                else
                {
                    TraceLog.TraceAction(string.Format("Employee with username {0} authentication failed. User doesn't exists in IDM.", PrihlasovaciJmeno), "Spol.Login", enTraceLineType.ExceptionError);
                }
            }
            return null;
        }

        /// <summary>
        /// Vrací instanci Zamestnance na základě předaného tokenu.
        /// </summary>
        /// <param name="PrihlasovaciToken">Token získaný v průběhu přihlašování.</param>
        /// <returns>Instanci Zamestnance pokud je token platný, jinak null.</returns>
        public static Zamestnanec DejInstanciZamestnance(PrihlasovaciToken PrihlasovaciToken)
        {
            // The null check comes first and && short-circuits, so a null token never reaches the
            // status read. A token whose status is anything but successful sign-in returns null,
            // as does one whose employee does not exist.
            if (PrihlasovaciToken != null && PrihlasovaciToken.StavAutentizace == enStavAutentizace.UspesnePrihlaseni)
            {
                Zamestnanec Zamestnanec = new Zamestnanec(PrihlasovaciToken);
                if (Zamestnanec.Exists()) { return Zamestnanec; }
            }
            return null;
        }

        /// <summary>
        /// Vrací True, pokud se 2 intervaly na základě poskytnutého Od a Do překrývají.
        /// </summary>
        /// <param name="datumOd1">Od 1 - testovaný</param>
        /// <param name="datumDo1">Do 1 - testovaný</param>
        /// <param name="datumOd2">Od 2</param>
        /// <param name="datumDo2">Do 2</param>
        /// <returns>True, pokud je průnik nenulový</returns>
        public static bool ZjistiProtnutiIntervalu(DateTime? datumOd1, DateTime? datumDo1, DateTime? datumOd2, DateTime? datumDo2)
        {

            // All four arguments must be non-null, because .Value throws InvalidOperationException
            // on an empty nullable. When both bounds of the second interval equal the default
            // date, it counts as overlapping any first interval.
            if (datumOd2.Value == Defaults.DefaultDatetime && datumDo2.Value == Defaults.DefaultDatetime) { return true; }

            // These two checks cover containment in either direction; bounds are inclusive, so
            // identical intervals match here.
            if (datumOd1.Value >= datumOd2.Value && datumDo1.Value <= datumDo2.Value) { return true; }// (Od1 v Od2) and (Do1 v Do2)
            if (datumOd2.Value >= datumOd1.Value && datumDo2.Value <= datumDo1.Value) { return true; }// (Od2 v Od1) and (Do2 v Do1)


            // These cover partial overlap, where one interval starts first and ends on or after
            // the other's start. With Od1=5, Do1=10, Od2=8 and Do2=20, both containment checks
            // fail and this line returns true; touching ends such as Do1=8 with Od2=8 also count.
            if (datumOd1.Value < datumOd2.Value && datumDo1.Value >= datumOd2.Value) { return true; }// (Od1 < Od2) and (Do1 překrývá Od2)
            if (datumOd2.Value < datumOd1.Value && datumDo2.Value >= datumOd1.Value) { return true; }// (Od2 < Od1) and (Do2 překrývá Od1)

            // Reached for disjoint intervals, for example Do1=7 with Od2=8.
            return false;
        }

        /// <summary>
        /// Vrací název události dle typu události
        /// </summary>
        /// <param name="typUdalosti">Typ události</param>
        /// <returns>Název události</returns>
        public static string DejNazev(enTypUdalosti typUdalosti)
        {
            // Event types not listed below return the empty string.
            string sVysledek = string.Empty;

            switch (typUdalosti)
            {
                case enTypUdalosti.DataROB: sVysledek = "Požadavek na data ROB"; break;
                case enTypUdalosti.DataROS: sVysledek = "Požadavek na data ROS"; break;
                case enTypUdalosti.DataRUIAN: sVysledek = "Požadavek na data RUIAN"; break;
                case enTypUdalosti.DataRPP: sVysledek = "Požadavek na data RPP"; break;
                case enTypUdalosti.SouborRUIAN: sVysledek = "Zpracování souboru RUIAN"; break;

                case enTypUdalosti.IDMUspesnePrihlaseni: sVysledek = "Úspěšné přihlášení zaměstnance"; break;
                case enTypUdalosti.IDMNeuspesnePrihlaseni: sVysledek = "Neúspěšné přihlášení zaměstnance"; break;
                case enTypUdalosti.IDMNeniOpravneniAIS: sVysledek = "Neúspěšné přihlášení - zaměstnanec nemá oprávnění pro AIS"; break;
            }

            return sVysledek;
        }

        /// <summary>
        /// Získá aktuální verzi aplikace
        /// </summary>
        /// <returns>Sttring s číslem verze.</returns>
        public static string GetVersion()
        {
            // GetExecutingAssembly returns the assembly that contains this class, so the version
            // reported is that of the IDM library, not of the calling application.
            Assembly assembly = Assembly.GetExecutingAssembly();

            AssemblyName assembly_name = assembly.GetName();

            // Used as the result when the assembly has no AssemblyFileVersion attribute; otherwise
            // the attribute's version string is returned as written.
            String result = String.Format("Unknow version of {0}", assembly_name.Name);
            AssemblyFileVersionAttribute fileAttribute = System.Attribute.GetCustomAttribute(assembly, typeof(AssemblyFileVersionAttribute)) as AssemblyFileVersionAttribute;

            if (fileAttribute != null)
            {
                result = fileAttribute.Version;
            }

            return result;
        }
    }
}
