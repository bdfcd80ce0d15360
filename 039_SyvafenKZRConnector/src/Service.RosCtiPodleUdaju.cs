/*
 * Searches the ROS register for persons by business name and identification number (Ico), and in
 * the second variant also by legal form, and returns a RosNetOsobaSeznam whose Status carries the
 * outcome. Both methods follow the same steps: validate the filter, authorize through
 * AutorizaceOpravneniVytvoreniStatusu, optionally turn a RUIAN address filter into address-place
 * IDs with RuianVyhledejPrvekAdresniMisto, and then query either the ISZR service online or the
 * local copy through KZR.Business.Common. Each step runs only while Status.Stav is still OK, so
 * the first failing step decides the returned status. Found persons are converted by the
 * naplneniAtributu helpers. The text returned by the first conversion is written to LogZakonny,
 * and if that log fails the results are discarded.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.ServiceModel;
using System.Text;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.KomponentaOvereniVerzeADMS3Agenda;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        #region ROS ÚDAJE

        #region RosCtiPodleUdaju

        /// <summary>
        /// Služba ROS - RosCtiPodleUdaju
        /// </summary>
        /// <param name="agenda"></param>
        /// <param name="cinnost"></param>
        /// <param name="duvodUcel"></param>
        /// <param name="kodAplikace"></param>
        /// <param name="jePozadovanOnlinePristup">Indikátor, zda má být prováděn online pohled nebo vyhledání v připojených Lokálních úložištích</param>
        /// <param name="ruianNetAdresaFiltr"></param>
        /// <param name="rosNETOsobaFiltr"></param>
        /// <param name="prihlasovaciToken"></param>
        /// <returns></returns>
        internal static RosNetOsobaSeznam RosCtiPodleUdaju(
            string agenda,
            string cinnost,
            string duvodUcel,
            string kodAplikace,
            bool jePozadovanOnlinePristup,
            RuianNetAdresaFiltr ruianNetAdresaFiltr,
            RosNETOsobaFiltr rosNETOsobaFiltr,
            PrihlasovaciToken prihlasovaciToken)
        {
            // Validation below writes Status only when it fails. Every later stage runs only while
            // Stav still equals enStav.OK, so the first failure set on this object is the one the
            // caller sees.
            RosNetOsobaSeznam rosNetOsobaSeznam = new();
            // Kontrola naplnění povinných atributů filtru
            if (rosNETOsobaFiltr != null)
            {
                // At least one of ObchodniNazev and Ico must be set, and a whitespace-only name
                // counts as missing. For example, Ico null with ObchodniNazev "  " is rejected
                // with ChybaData, and no service is called.
                if ((String.IsNullOrWhiteSpace(rosNETOsobaFiltr.ObchodniNazev)) && (!rosNETOsobaFiltr.Ico.HasValue))
                {
                    rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                    rosNetOsobaSeznam.Status.PopisStavu = "Není naplněna ani jedna povinná filtrační položka ObchodniNazev, Ico";
                }
            }
            else
            {
                // A null filter is rejected before authorization. This also guarantees that
                // rosNETOsobaFiltr can be dereferenced in both search branches below.
                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                rosNetOsobaSeznam.Status.PopisStavu = "Filtr osoby nesmí být null";
            }
            if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
            {
                AutorizacniToken autorizacniToken = null;
                // Authorization replaces the whole Status object. On success it also supplies
                // autorizacniToken through the out parameter, and the ISZR call, the person
                // conversion and the legal log all take that token.
                rosNetOsobaSeznam.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROS, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
                if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
                {
                    // An empty list means no address restriction, both for the per-person check in
                    // the online branch and for the offline component.
                    List<int> RuianAdresniMistoIDList = new();
                    // Address filtering applies only when a RUIAN filter with a non-null Obec is
                    // given. Otherwise the ID list stays empty and the RUIAN search is skipped.
                    if (ruianNetAdresaFiltr != null
                        && ruianNetAdresaFiltr.Obec != null)
                    {
                        // Here the RUIAN search follows the caller's online or offline choice. Its
                        // Status replaces the authorization status, so a failed address search
                        // stops the person search.
                        RuianNetAdresaSeznam ruianNetAdresaSeznam = RuianVyhledejPrvekAdresniMisto(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, prihlasovaciToken);
                        rosNetOsobaSeznam.Status = ruianNetAdresaSeznam.Status;
                        // Finding no address is reported as an input-parameter error rather than
                        // as an empty result, because with no seat address no person could match.
                        if (ruianNetAdresaSeznam.SeznamAdres.Count == 0)
                        {
                            rosNetOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                            rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa sídla a nelze tak najít žádnou osobu.";
                        }
                        else
                        {
                            // These address-place IDs become the set that persons' seat addresses
                            // are compared against.
                            RuianAdresniMistoIDList = ruianNetAdresaSeznam.SeznamIdAdresniMista;
                        }
                    }
                    // Reached with OK only when authorization succeeded and either no address
                    // filter was given or the RUIAN search succeeded with at least one address.
                    if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
                    {
                        // Holds the text returned by the first person conversion. It stays null
                        // when no person is converted, and then no legal log entry is written.
                        StringBuilder stringBuilderinfoEvidenceStav = null;
                        // ONLINE PŘÍSTUP
                        if (jePozadovanOnlinePristup)
                        {
                            // Zavolání služby ISZR
                            ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType rosCtiPodleUdaju2Response = ISZR.ZpracovaniRosCtiPodleUdaju2.PosliZadost(prihlasovaciToken, autorizacniToken, rosNETOsobaFiltr.Ico, rosNETOsobaFiltr.ObchodniNazev, null);
                            // Items are processed unless the transport status or the application
                            // status is CHYBA, so any other code passes; RosCtiPodleUdaju2 instead
                            // requires OK. A null RosOdpoved makes the null-conditional chain null
                            // and sends control to the error branch.
                            if (rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekKod != ISZR.RosCtiPodleUdaju2.VysledekKodType.CHYBA
                                && rosCtiPodleUdaju2Response.RosOdpoved?.RosCtiPodleUdaju2DataResponse.Items != null
                                && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod != ISZR.RosCtiPodleUdaju2.VysledekKodType.CHYBA)
                            {
                                // The request was sent without the address IDs, so any address
                                // restriction is applied here, item by item, on the returned
                                // persons.
                                foreach (ISZR.RosCtiPodleUdaju2.OsobaHrStavResponseAbstractType Osoba in rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items)
                                {
                                    bool vyhovuje = true;
                                    // With an empty ID list no address check is made and every
                                    // item is kept.
                                    if (RuianAdresniMistoIDList.Count > 0)
                                    {
                                        // Pokud je požadována filtrace přes adresy z RUIAN, osoba vyhovuje jen při shodě adresy sídla.
                                        vyhovuje = false;
                                        // Tries each wanted address-place ID in turn until one
                                        // matches. For example, with IDs {10, 20} and a legal
                                        // person whose seat Item is 20, the pass for 10 fails, and
                                        // the pass for 20 sets vyhovuje and ends the loop.
                                        foreach (int RuianAdresniMistoID in RuianAdresniMistoIDList)
                                        {
                                            // GetType() compares exact runtime types, so a
                                            // subclass of either response type matches neither
                                            // branch and is never kept while an address filter is
                                            // active.
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type))
                                            {
                                                // Pro fyzickou sobu je možné získat seznam více adres sídla dle adresovatelů z pohledu jiných agend.
                                                foreach (ISZR.RosCtiPodleUdaju2.OsobaAgendyHrStavResponseType OsobaAgendy in ((ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type)Osoba).OsobyAgendy)
                                                {
                                                    // A seat counts only when AdresaSidla.Item holds a
                                                    // boxed int equal to the current ID. An Item of any
                                                    // other type never matches.
                                                    if (OsobaAgendy.AdresaSidla.Item.GetType() == typeof(int)
                                                        && (int)OsobaAgendy.AdresaSidla.Item == RuianAdresniMistoID)
                                                    {
                                                        vyhovuje = true;
                                                        // Leaves only the agenda loop. The check just below
                                                        // then leaves the ID loop as well.
                                                        break;
                                                    }
                                                }
                                                // Vyhovuje
                                                if (vyhovuje)
                                                {
                                                    // Stops trying further IDs once any agenda address
                                                    // of the physical person matched.
                                                    break;
                                                }
                                            }
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type))
                                            {
                                                // Pro právnickou osobu je možné získat pouze jednu adresu sídla evidující pod zadanou agendu.
                                                ISZR.RosCtiPodleUdaju2.OsobaAgendyHrStavResponseType OsobaAgendy = ((ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type)Osoba).OsobaAgendy;
                                                // A legal person has a single agenda record, so a
                                                // match here breaks out of the ID loop directly.
                                                if (OsobaAgendy.AdresaSidla.Item.GetType() == typeof(int)
                                                    && (int)OsobaAgendy.AdresaSidla.Item == RuianAdresniMistoID)
                                                {
                                                    vyhovuje = true;
                                                    break;
                                                }
                                            }
                                            // Vyhovuje
                                            if (vyhovuje)
                                            {
                                                break;
                                            }
                                        }
                                    }
                                    // Items that passed the address check are converted and added.
                                    // An item of neither exact type passes when no address filter
                                    // is set, and it is added without either conversion call being
                                    // made for it.
                                    if (vyhovuje)
                                    {
                                        RosNetOsoba rosNetOsoba = new();
                                        // Only the builder returned by the first converted person
                                        // is kept, and later calls' return values are ignored.
                                        // Whatever that first builder holds when the loop ends is
                                        // what reaches the legal log.
                                        if (stringBuilderinfoEvidenceStav == null)
                                        {
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type))
                                            {
                                                // The last argument is true for the physical-person
                                                // overload call and false for the legal-person call
                                                // below. The full response and the token are passed
                                                // along with the item.
                                                stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                            }
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type))
                                            {
                                                stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                            }
                                        }
                                        else
                                        {
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type))
                                            {
                                                naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                            }
                                            if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type))
                                            {
                                                naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                            }
                                        }
                                        // Every kept item is added here. An online search whose
                                        // items all fail the address check, or whose item list is
                                        // empty, therefore returns an empty list with Status still
                                        // OK, unlike the offline branch.
                                        rosNetOsobaSeznam.SeznamOsob.Add(rosNetOsoba);
                                    }
                                }
                            }
                            else
                            {
                                // The message starts with the transport result code name, for
                                // example "CHYBA dle nastavených kritérií...", and the collected
                                // error text is appended to it further down.
                                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                                rosNetOsobaSeznam.Status.PopisStavu = $"{rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekKod.ToString()} dle nastavených kritérií nebyla nalezena žádná osoba. ";
                                // Zaloguj chybu na ISZR.
                                StringBuilder stringBuilderChyby = new();

                                // The ISZR status is rebuilt as a single detail entry with subcode
                                // KOD_CHYBY_AGENDA_OSTATNI. Its text is VysledekDetail.ToString(),
                                // or an empty string when no detail is present.
                                var stavDetail = new IDM.ISZR.StatusTypeVysledekDetail[]
                                {
                                    new IDM.ISZR.StatusTypeVysledekDetail()
                                    {
                                        Prijemce = null,
                                        Puvodce = null,
                                        VysledekSubKod = IDM.ISZR.VysledekSubKodType.KOD_CHYBY_AGENDA_OSTATNI,
                                        VysledekPopis = rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekDetail != null ? rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekDetail.ToString() : ""
                                    }
                                };
                                // VysledekKod is converted by its underlying numeric value. The
                                // mapping is correct only while the RosCtiPodleUdaju2 and IDM.ISZR
                                // VysledekKodType enums keep matching values.
                                IDM.ISZR.StatusType stavOdpovedi = new ()
                                {
                                    VysledekKod = (IDM.ISZR.VysledekKodType)rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekKod,
                                    VysledekDetail = stavDetail
                                };

                                // ZpracujOdpovedInfo receives the rebuilt response header. Through
                                // the ref parameter it may add to or replace stringBuilderChyby,
                                // which collects the error text for the status message.
                                IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(new IDM.ISZR.OdpovedInfoType()
                                    {
                                        AgendaZadostId = rosCtiPodleUdaju2Response.OdpovedInfo.AgendaZadostId,
                                        CasOdpovedi = rosCtiPodleUdaju2Response.OdpovedInfo.CasOdpovedi,
                                        IszrZadostId = rosCtiPodleUdaju2Response.OdpovedInfo.IszrZadostId,
                                        RegOdpovedId = rosCtiPodleUdaju2Response.OdpovedInfo.RegOdpovedId,
                                        Status = stavOdpovedi
                                    }, ref stringBuilderChyby);

                                // Application-level details are added only when the data part
                                // exists and its own status is not OK. Each detail becomes four
                                // spaces, "subcode - description" and two newlines, so the entries
                                // are separated by a blank line.
                                if (rosCtiPodleUdaju2Response.RosOdpoved != null
                                    && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse != null
                                    && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod != ISZR.RosCtiPodleUdaju2.VysledekKodType.OK)
                                {
                                    foreach (var item in rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekDetail)
                                    {
                                        stringBuilderChyby.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, item.VysledekSubKod, item.VysledekPopis));
                                    }
                                }
                                if (stringBuilderChyby.Length > 0)
                                {
                                    // The collected text is appended after the code-prefixed
                                    // message, whereas RosCtiPodleUdaju2 replaces its message with
                                    // it.
                                    rosNetOsobaSeznam.Status.PopisStavu += stringBuilderChyby.ToString();
                                }
                            }
                        }
                        // OFFLINE KOPIE
                        else
                        {
                            // Zavolání komponenty
                            List<KZR.Business.RosOsoba> rosOsobaSeznam = KZR.Business.Common.VytvorSeznamOsobRos(rosNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, RuianAdresniMistoIDList);

                            // The local component already received the address IDs, so no
                            // per-person address check follows. An empty result here is reported
                            // as ChybaData, not as an empty OK list.
                            if (rosOsobaSeznam.Count > 0)
                            {
                                foreach (KZR.Business.RosOsoba Osoba in rosOsobaSeznam)
                                {
                                    RosNetOsoba rosNetOsoba = new();
                                    // As in the online branch, only the first conversion's
                                    // returned builder is kept for the legal log.
                                    if (stringBuilderinfoEvidenceStav == null)
                                    {
                                        stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsoba(rosNetOsoba, Osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                    }
                                    else
                                    {
                                        naplneniAtributuRosNetOsoba(rosNetOsoba, Osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                    }
                                    rosNetOsobaSeznam.SeznamOsob.Add(rosNetOsoba);
                                }
                            }
                            else
                            {
                                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                                rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                            }
                        }
                        // The legal log is written after either branch, but only when at least one
                        // person was converted and that builder holds more than two characters.
                        if (stringBuilderinfoEvidenceStav != null)
                        {
                            // info evidence požadavek
                            if (stringBuilderinfoEvidenceStav.Length > 2)
                            {
                                bool bezChybLog;
                                string chybaLog;
                                // The last two characters are dropped before logging. For example,
                                // a 12-character text is logged as its first 10, and the Length >
                                // 2 check guarantees at least one character remains.
                                LogZakonny.VytvoritNovyLogZakonny(out bezChybLog, out chybaLog, autorizacniToken, prihlasovaciToken, stringBuilderinfoEvidenceStav.ToString(0, stringBuilderinfoEvidenceStav.Length - 2));
                                if (!bezChybLog)
                                {
                                    // If the legal log cannot be written, the found persons are
                                    // withheld: the list is cleared and the status carries the
                                    // logging error text from chybaLog.
                                    rosNetOsobaSeznam.SeznamOsob.Clear();
                                    rosNetOsobaSeznam.Status.Stav = enStav.ChybaLogovani;
                                    rosNetOsobaSeznam.Status.PopisStavu = chybaLog;
                                }
                            }
                        }
                    }
                }
            }
            // Every path ends here with one object. Its Status tells the caller which stage
            // stopped, and SeznamOsob gains entries only in the two search branches.
            return rosNetOsobaSeznam;
        }


        /// <summary>
        /// Same steps as RosCtiPodleUdaju, with an optional legal-form code, kodPravniForma.
        /// Address IDs and the legal form go to the online service instead of being checked
        /// locally, and the RUIAN lookup always uses the local RUIAN store. Online results are
        /// accepted only when both status codes are OK, and the collected error text replaces the
        /// status message instead of being appended to it.
        /// </summary>
        internal static RosNetOsobaSeznam RosCtiPodleUdaju2(
            string agenda,
            string cinnost,
            string duvodUcel,
            string kodAplikace,
            bool jePozadovanOnlinePristup,
            RuianNetAdresaFiltr ruianNetAdresaFiltr,
            RosNETOsobaFiltr rosNETOsobaFiltr,
            int? kodPravniForma,
            PrihlasovaciToken prihlasovaciToken)
        {
            RosNetOsobaSeznam rosNetOsobaSeznam = new();
            // Kontrola naplnění povinných atributů filtru
            if (rosNETOsobaFiltr != null)
            {
                // Any one of name, Ico or kodPravniForma is enough. For example, a filter with
                // only kodPravniForma set passes validation.
                if (String.IsNullOrWhiteSpace(rosNETOsobaFiltr.ObchodniNazev) && !rosNETOsobaFiltr.Ico.HasValue && !kodPravniForma.HasValue)
                {
                    rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                    rosNetOsobaSeznam.Status.PopisStavu = "Není naplněna ani jedna povinná filtrační položka ObchodniNazev, Ico a právní forma";
                }
            }
            else
            {
                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                rosNetOsobaSeznam.Status.PopisStavu = "Filtr osoby nesmí být null";
            }
            // Reached with OK only when the filter passed, so authorization is never attempted for
            // a rejected filter.
            if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
            {
                AutorizacniToken autorizacniToken = null;
                rosNetOsobaSeznam.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROS, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
                if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
                {
                    List<int> RuianAdresniMistoIDList = new();
                    // Unlike RosCtiPodleUdaju, an empty Obec string also skips address filtering,
                    // not just a null one.
                    if (ruianNetAdresaFiltr != null 
                        && !String.IsNullOrEmpty(ruianNetAdresaFiltr.Obec))
                    {
                        // Při použití online služby RosCtiPodleUdaju ani v jedné verzi není pro vyhledávání v Ruianu brán zřetel na Online/offline pohled. Při obechodování v LU se vyhledává v LÚ a jsou na tento název převaděny služby a není tedy využíván online dotaz RuianCtiAdresu/RuianVyhledejAdresu.
                        // VALIDACE: Vyfiltrování adrsy pouze pokud je připojen odpovídající Registr RUIAN jako lokální úložiště
                        if (!new IDM.Connector.AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken))
                        {
                            // Nestažen RUIAN Registr jako LU
                            rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                            rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií je nutné mít nastavenu vazbu na LU Ruian";
                            // Returns before any RUIAN or ROS query, with Status already set to
                            // ChybaData.
                            return rosNetOsobaSeznam;
                        }
                        // The false argument forces the lookup into the local RUIAN store whatever
                        // jePozadovanOnlinePristup says, which matches the store checked just
                        // above.
                        RuianNetAdresaSeznam ruianNetAdresaSeznam = RuianVyhledejPrvekAdresniMisto(agenda, cinnost, duvodUcel, kodAplikace, false, ruianNetAdresaFiltr, prihlasovaciToken);
                        // This status replaces the one set by authorization above.
                        rosNetOsobaSeznam.Status = ruianNetAdresaSeznam.Status;
                        // As in RosCtiPodleUdaju, finding no address is an input-parameter error,
                        // because no person could then match.
                        if (ruianNetAdresaSeznam.SeznamAdres.Count == 0)
                        {
                            rosNetOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                            rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná adresa sídla a nelze tak najít žádnou osobu.";
                        }
                        else
                        {
                            RuianAdresniMistoIDList = ruianNetAdresaSeznam.SeznamIdAdresniMista;
                        }
                    }
                    // At this point Status comes either from authorization or from the RUIAN
                    // search, whichever ran last.
                    if (rosNetOsobaSeznam.Status.Stav == enStav.OK)
                    {
                        StringBuilder stringBuilderinfoEvidenceStav = null;
                        // ONLINE PŘÍSTUP
                        if (jePozadovanOnlinePristup)
                        {
                            // Zavolání služby ISZR
                            ISZR.RosCtiPodleUdaju2.RosCtiPodleUdaju2ResponseType rosCtiPodleUdaju2Response = ISZR.ZpracovaniRosCtiPodleUdaju2.PosliZadost2(prihlasovaciToken, autorizacniToken, rosNETOsobaFiltr.Ico, rosNETOsobaFiltr.ObchodniNazev, RuianAdresniMistoIDList, kodPravniForma);
                            // Both the transport status and the application status must be exactly
                            // OK. Any other code, or a null RosOdpoved, goes to the error branch.
                            if (rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekKod == ISZR.RosCtiPodleUdaju2.VysledekKodType.OK
                                && rosCtiPodleUdaju2Response.RosOdpoved?.RosCtiPodleUdaju2DataResponse.Items != null
                                && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod == ISZR.RosCtiPodleUdaju2.VysledekKodType.OK)
                            {
                                // No address or legal-form check is made here because PosliZadost2
                                // already received RuianAdresniMistoIDList and kodPravniForma, so
                                // every returned item is added.
                                foreach (ISZR.RosCtiPodleUdaju2.OsobaHrStavResponseAbstractType Osoba in rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items)
                                {
                                    RosNetOsoba rosNetOsoba = new();
                                    // Only the first conversion's returned builder is kept for the
                                    // legal log, and later return values are ignored.
                                    if (stringBuilderinfoEvidenceStav == null)
                                    {
                                        if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type))
                                        {
                                            stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                        }
                                        if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type))
                                        {
                                            stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                        }
                                    }
                                    else
                                    {
                                        if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type))
                                        {
                                            naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.FyzickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, true);
                                        }
                                        if (Osoba.GetType() == typeof(ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type))
                                        {
                                            naplneniAtributuRosNetOsobaPodleUdaju(rosNetOsoba, (ISZR.RosCtiPodleUdaju2.PravnickaOsobaStavResponse2Type)Osoba, rosCtiPodleUdaju2Response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                        }
                                    }
                                    // An item of neither exact response type is still added, and
                                    // no conversion call is made for it.
                                    rosNetOsobaSeznam.SeznamOsob.Add(rosNetOsoba);
                                }
                            }
                            else
                            {
                                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                                // This generic message stands only if no error text is collected
                                // below. Otherwise that text replaces it.
                                rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                                // Zaloguj chybu na ISZR.
                                StringBuilder stringBuilderChyby = new();
                                // Stays null when the response carries no detail array, so the
                                // rebuilt status then has no details.
                                IDM.ISZR.StatusTypeVysledekDetail[] stavDetail = null;

                                // index starts at -1 and is incremented before each store. For
                                // example, three details fill slots 0, 1 and 2 of an array sized
                                // 3.
                                int index = -1;
                                if (rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekDetail != null)
                                {
                                    stavDetail = new IDM.ISZR.StatusTypeVysledekDetail[rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekDetail.Length];
                                    foreach (var item in rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekDetail)
                                    {
                                        IDM.ISZR.StatusTypeVysledekDetail stav = new IDM.ISZR.StatusTypeVysledekDetail();
                                        // The subcode is converted by its underlying numeric
                                        // value. This relies on the two VysledekSubKodType enums
                                        // keeping matching values.
                                        stav.VysledekSubKod = (IDM.ISZR.VysledekSubKodType)item.VysledekSubKod;
                                        stav.VysledekPopis = item.VysledekPopis;
                                        index++;
                                        stavDetail[index] = stav;
                                    }
                                }

                                // As in RosCtiPodleUdaju, the result code is converted by its
                                // numeric value, and the details copied above travel with it.
                                IDM.ISZR.StatusType stavOdpovedi = new()
                                {
                                    VysledekKod = (IDM.ISZR.VysledekKodType)rosCtiPodleUdaju2Response.OdpovedInfo.Status.VysledekKod,
                                    VysledekDetail = stavDetail
                                };

                                // The ref parameter lets ZpracujOdpovedInfo put its error text
                                // into stringBuilderChyby.
                                IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(new IDM.ISZR.OdpovedInfoType()
                                {
                                    AgendaZadostId = rosCtiPodleUdaju2Response.OdpovedInfo.AgendaZadostId,
                                    CasOdpovedi = rosCtiPodleUdaju2Response.OdpovedInfo.CasOdpovedi,
                                    IszrZadostId = rosCtiPodleUdaju2Response.OdpovedInfo.IszrZadostId,
                                    RegOdpovedId = rosCtiPodleUdaju2Response.OdpovedInfo.RegOdpovedId,
                                    Status = stavOdpovedi
                                }, ref stringBuilderChyby);

                                // Application details are added only when the data part exists and
                                // is not OK. Each becomes an indented "subcode - description"
                                // entry followed by a blank line.
                                if (rosCtiPodleUdaju2Response.RosOdpoved != null
                                    && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse != null
                                    && rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod != ISZR.RosCtiPodleUdaju2.VysledekKodType.OK)
                                {
                                    foreach (var item in rosCtiPodleUdaju2Response.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekDetail)
                                    {
                                        stringBuilderChyby.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, item.VysledekSubKod, item.VysledekPopis));
                                    }
                                }
                                if (stringBuilderChyby.Length > 0)
                                {
                                    // The collected text replaces the generic message whenever
                                    // anything was collected, unlike RosCtiPodleUdaju, which
                                    // appends it.
                                    rosNetOsobaSeznam.Status.PopisStavu = stringBuilderChyby.ToString();
                                }
                            }
                        }
                        // OFFLINE KOPIE
                        else
                        {
                            // Zavolání komponenty; the local search knows no legal form, so it is applied to its result
                            List<KZR.Business.RosOsoba> rosOsobaSeznam = KZR.Business.Common.VytvorSeznamOsobRos(rosNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, RuianAdresniMistoIDList)
                                .FindAll(osoba => !kodPravniForma.HasValue || osoba.PravniFormaKod == kodPravniForma);

                            // Only persons that survive the legal-form filter count. For example,
                            // with kodPravniForma 5 and local results coded 5, 7 and 5, two
                            // remain, and with no code all three remain. An empty list after
                            // filtering is reported as ChybaData.
                            if (rosOsobaSeznam.Count > 0)
                            {
                                foreach (KZR.Business.RosOsoba Osoba in rosOsobaSeznam)
                                {
                                    RosNetOsoba rosNetOsoba = new();
                                    // Only the first converted person's returned builder is kept
                                    // for the legal log.
                                    if (stringBuilderinfoEvidenceStav == null)
                                    {
                                        stringBuilderinfoEvidenceStav = naplneniAtributuRosNetOsoba(rosNetOsoba, Osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                    }
                                    else
                                    {
                                        naplneniAtributuRosNetOsoba(rosNetOsoba, Osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                                    }
                                    rosNetOsobaSeznam.SeznamOsob.Add(rosNetOsoba);
                                }
                            }
                            else
                            {
                                rosNetOsobaSeznam.Status.Stav = enStav.ChybaData;
                                rosNetOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                            }
                        }
                        // The legal log is skipped when no person was converted, so the
                        // empty-result and error branches never log.
                        if (stringBuilderinfoEvidenceStav != null)
                        {
                            // info evidence požadavek
                            if (stringBuilderinfoEvidenceStav.Length > 2)
                            {
                                bool bezChybLog;
                                string chybaLog;
                                // As in RosCtiPodleUdaju, the last two characters are dropped, and
                                // the length check ensures something is left to log.
                                LogZakonny.VytvoritNovyLogZakonny(out bezChybLog, out chybaLog, autorizacniToken, prihlasovaciToken, stringBuilderinfoEvidenceStav.ToString(0, stringBuilderinfoEvidenceStav.Length - 2));
                                if (!bezChybLog)
                                {
                                    // A failed legal log withholds every found person and reports
                                    // ChybaLogovani with the log's error text.
                                    rosNetOsobaSeznam.SeznamOsob.Clear();
                                    rosNetOsobaSeznam.Status.Stav = enStav.ChybaLogovani;
                                    rosNetOsobaSeznam.Status.PopisStavu = chybaLog;
                                }
                            }
                        }
                    }
                }
            }
            // Also reached by the early return when the local RUIAN store is missing, which exits
            // with ChybaData before this point.
            return rosNetOsobaSeznam;
        }
        #endregion
        #endregion

    }
}
