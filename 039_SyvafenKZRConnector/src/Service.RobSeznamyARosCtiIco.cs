/*
 * Serves ROB and ROS lookups, taking data either online through the ISZR request classes or from
 * local storage, and wraps each result in an object that carries a Status. The person-by-filter
 * and IČO lookups follow the same path. An OK status from authorization is required before any
 * fetch. Each record is copied by a naplneniAtributu… helper that also returns legal-log text, and
 * that text is written through LogZakonny before the result is returned. If that write fails, the
 * retrieved data are dropped and only a ChybaLogovani status is returned. The other methods read
 * the notification change list, the invalid-AIFO history through a parameterised OleDb query, and
 * the last completion time of the ROB scheduler.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.ServiceModel;
using System.Text;
using System.Xml.Serialization;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Data;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobNetZmenaSeznam;
using Syvafen.KZR.ISZR.RosDejAgendaZadost;
using Syvafen.Core.Data;
using System.Data.OleDb;
using RobHistorickeAifoSeznam = Syvafen.KZR.Connector.Business.RobHistorickeAifoSeznam;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        #region Invokace public Netcentrickych metod

        /// <summary>
        /// Finds natural persons in ROB by a filter plus an address-place code, in a fixed order.
        /// Authorization builds the status first. Filter fields the token may not use are then
        /// cleared, and the remaining combination is validated. Only with an OK status is data
        /// fetched, online or locally, and the legal log written. On any failure the returned list
        /// carries no persons.
        /// </summary>
        internal static RobNETOsobaSeznam RobCtiPodleUdaju2FOsAdresou(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr, PrihlasovaciToken prihlasovaciToken)
        {
            // Resolved once and passed unchanged to every mapping call below.
            bool jePouzitoLokalniULozisteRIAN = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);
            RobNETOsobaSeznam robNETOsobaSeznam = new RobNETOsobaSeznam();
            
            //  Rezervuji pro Log zakonny (provadim tady, protoze potrebuju jasne rict "co jsem zadal" a pokud by se kontroloval filtr v nasledujicim if a pak se mazal)
            StringBuilder retezecLogZakonny = null;

            //****************** Kontrola oprávnění  *****************
            AutorizacniToken autorizacniToken;
            // The returned status becomes the list's status, and later steps proceed only while
            // its Stav stays OK.
            robNETOsobaSeznam.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
            // Collects the names of filter fields the agenda is not entitled to, each followed by
            // ", ", for the error message built below.
            string neopravneneZadaneFiltry = String.Empty;
            // Fields not covered by the token's VycetAtributu flags are cleared rather than
            // rejected, so they silently stop narrowing the search, and the validation below sees
            // the filter without them.
            if (robNETOsobaFiltr != null && !string.IsNullOrEmpty(robNETOsobaFiltr.RodnePrijmeni) && !((enOpravneniROB)autorizacniToken.VycetAtributu).HasFlag(enOpravneniROB.RodnePrijmeni))
            {
                neopravneneZadaneFiltry = "Rodné příjmení, ";
                robNETOsobaFiltr.RodnePrijmeni = null;
            }
            // Same rule for the birth date; clearing it can make the combination check below fail
            // when it was the only companion of a surname.
            if (robNETOsobaFiltr != null && robNETOsobaFiltr.DatumNarozeni.HasValue && !((enOpravneniROB)autorizacniToken.VycetAtributu).HasFlag(enOpravneniROB.DatumNarozeni))
            {
                neopravneneZadaneFiltry += "Datum narození, ";
                robNETOsobaFiltr.DatumNarozeni = null;
            }
            // DatumUmrti takes no part in the combination check, so clearing it only widens the
            // search.
            if (robNETOsobaFiltr != null && robNETOsobaFiltr.DatumUmrti.HasValue && !((enOpravneniROB)autorizacniToken.VycetAtributu).HasFlag(enOpravneniROB.DatumUmrti))
            {
                neopravneneZadaneFiltry += "Datum úmrtí, ";
                robNETOsobaFiltr.DatumUmrti = null;
            }
            //****************** Kontrola zadaných parametrů  *****************
            if (robNETOsobaFiltr is RobNETOsobaFiltr)
            {
                RobNETOsobaFiltr robNETFiltr = robNETOsobaFiltr;
                // Bitwise & and | evaluate every operand, and by precedence the second part reads
                // (no Prijmeni and no RodnePrijmeni) or (no Jmeno and no DatumNarozeni). The
                // filter is accepted when Idds is given, or both CisloDokladu and the text of
                // DruhDokladu are present, or a surname comes with Jmeno or DatumNarozeni.
                // Example: Prijmeni plus DatumNarozeni gives false | (true & false) = false, so it
                // is accepted; Jmeno alone is rejected.
                if (( (string.IsNullOrWhiteSpace(robNETFiltr.Idds)) & (string.IsNullOrWhiteSpace(robNETFiltr.CisloDokladu) | string.IsNullOrWhiteSpace(robNETFiltr.DruhDokladu.ToString())) )
                && ( (string.IsNullOrWhiteSpace(robNETOsobaFiltr.Prijmeni) & string.IsNullOrWhiteSpace(robNETFiltr.RodnePrijmeni)) | string.IsNullOrWhiteSpace(robNETFiltr.Jmeno) & !robNETFiltr.DatumNarozeni.HasValue ))
                {
                    robNETOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    robNETOsobaSeznam.Status.PopisStavu = " Nepovolená kombinace filtračních údajů osoby.";

                    if (!String.IsNullOrEmpty(neopravneneZadaneFiltry))
                    {
                        // Appended only when the combination fails; Substring drops the trailing
                        // ", ", so "Rodné příjmení, Datum narození, " becomes "Rodné příjmení,
                        // Datum narození".
                        robNETOsobaSeznam.Status.PopisStavu += " Nelze ověřovat podle údajů, na které není pro danou agendu oprávnění: " + neopravneneZadaneFiltry.Substring(0, (neopravneneZadaneFiltry.Length - 2));
                    }
                }
            }
            else
            {
                robNETOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                robNETOsobaSeznam.Status.PopisStavu = "Filtr osoby nesmí být null.";
            }
            // Reached only when authorization succeeded and the filter passed; otherwise the
            // status is returned with an empty list.
            if (robNETOsobaSeznam.Status.Stav == enStav.OK)
            {
                // mam na vyber z dvou moznosti, ze beru data: 1 - ISZR/ROB_CTI_PODLE_UDAJU2, nebo z 2 - LU
                if (jePozadovanOnlinePristup)
                {
                    // Sends the possibly trimmed filter to ISZR with the address-place code;
                    // DruhDokladu goes as its string form.
                    var response = ZpracovaniRobCtiPodleUdaju2.PosliZadost(prihlasovaciToken, autorizacniToken, robNETOsobaFiltr.Jmeno, robNETOsobaFiltr.Prijmeni, robNETOsobaFiltr.RodnePrijmeni,
                        robNETOsobaFiltr.Idds, robNETOsobaFiltr.DatumNarozeni, robNETOsobaFiltr.DatumUmrti, adresniMistoKod, robNETOsobaFiltr.CisloDokladu, Convert.ToString(robNETOsobaFiltr.DruhDokladu),
                        robNETOsobaFiltr.CertifikatCislo, robNETOsobaFiltr.CertifikatVydavatel);
                    //----------------
                    if (response.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.OK && response.RobOdpoved != null && response.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba != null
                        && response.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekRobKodType == Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.OK)
                    {
                        // Reached only when the overall ISZR result is OK, a ROB answer with
                        // persons exists and the ROB application status is OK; every other outcome
                        // goes to the error branch.
                        foreach (Syvafen.KZR.ISZR.RobCtiPodleUdaju2.RobCtiPodleUdajuDataResponseTypeOsoba osoba in response.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba)
                        {
                            RobNetOsoba robNetOsoba = new RobNetOsoba();
                            // Only the first person's mapping result is kept as legal-log text;
                            // later persons are mapped the same way but their returned text is
                            // discarded.
                            if (retezecLogZakonny == null)
                            {
                                retezecLogZakonny = naplneniAtributuRobNetOsobaPodleUdaju2(response, robNetOsoba, osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitoLokalniULozisteRIAN);
                            }
                            else
                            {
                                naplneniAtributuRobNetOsobaPodleUdaju2(response, robNetOsoba, osoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitoLokalniULozisteRIAN);
                            }
                            robNETOsobaSeznam.SeznamOsob.Add(robNetOsoba);
                        }
                    }
                    else
                    {
                        // This generic message survives only if no detail text is gathered below.
                        robNETOsobaSeznam.Status.Stav = enStav.ChybaData;
                        robNETOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                        // Seskladani popisu stavu pro pripad chyby
                        StringBuilder stavPopis = new StringBuilder();
                        // Starts the description with the formatted ISZR response info.
                        ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref stavPopis);


                        // ROB application details are added only when an answer exists and its
                        // status is not OK, each as an indented "subcode - description" line
                        // followed by two line breaks.
                        if ((response.RobOdpoved != null) && response.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.RobCtiPodleUdaju2.VysledekKodType.OK)
                        {
                            foreach (var item in response.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekDetail)
                                stavPopis.Append(string.Format("    {0} - {1}{2}{2}", item.VysledekSubKod, item.VysledekPopis, Environment.NewLine));
                        }
                        if (stavPopis.Length > 0)
                        {
                            // Any gathered text replaces the generic not-found message.
                            robNETOsobaSeznam.Status.PopisStavu = stavPopis.ToString();
                        }   
                    }
                }
                else
                {
                    //prihaseni do lokalni databaze ROB v LU
                    //создать лист и вставить туда номера адресов
                    List<int> adrMistaDat = new List<int>();
                    // The local query takes a list of address-place codes; here it holds just the
                    // requested one.
                    adrMistaDat.Add(adresniMistoKod);
                    // Searches local ROB data with the same trimmed filter, the caller's AIS code
                    // and the agenda.
                    List<RobOsoba> osoby = KZR.Business.Common.VytvorSeznamOsobRob(robNETOsobaFiltr, prihlasovaciToken.KodAis, agenda, adrMistaDat);
                    if (osoby.Count > 0)
                        foreach (RobOsoba robOsoba in osoby)
                        {
                            RobNetOsoba robNetOsoba = new RobNetOsoba();
                            // As in the online branch, only the first person's log text is kept.
                            if (retezecLogZakonny == null)
                            {
                                retezecLogZakonny = naplneniAtributuRobNetOsoba(robNetOsoba, robOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitoLokalniULozisteRIAN);
                            }
                            else
                            {
                                naplneniAtributuRobNetOsoba(robNetOsoba, robOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, jePouzitoLokalniULozisteRIAN);
                            }
                            robNETOsobaSeznam.SeznamOsob.Add(robNetOsoba);

                        }
                    else
                    {
                        robNETOsobaSeznam.Status.Stav = enStav.ChybaData;
                        robNETOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                    }
                }

                //Vytvoření záznamu do logu zákonného
                if (retezecLogZakonny != null && retezecLogZakonny.Length > 2)
                {
                    bool jeVytvoren;
                    string chybaVytvoreni;
                    LogZakonny.VytvoritNovyLogZakonny(out jeVytvoren, out chybaVytvoreni, autorizacniToken, prihlasovaciToken, retezecLogZakonny.ToString(0, retezecLogZakonny.Length - 2));

                    // No person data leaves without its legal-log record: when creation fails the
                    // built list is emptied and the status carries the creation error text.
                    if (!jeVytvoren)
                    {
                        robNETOsobaSeznam.SeznamOsob.Clear();
                        robNETOsobaSeznam.Status.Stav = enStav.ChybaLogovani;
                        robNETOsobaSeznam.Status.PopisStavu = chybaVytvoreni;
                    }
                }
            }

            return robNETOsobaSeznam;
        }

        /// <summary>
        /// Reads the invalid-AIFO history for one AIS and agenda, from datumOd on and, when datumDo
        /// is given, up to it, ordered by change date.
        /// </summary>
        internal static RobHistorickeAifoSeznam RobCtiSeznamNeplatneAifo(PrihlasovaciToken prihlasovaciToken, int ais, string kodAgenda, DateTime datumOd, DateTime? datumDo)
        {
            RobHistorickeAifoSeznam robHistorickeAifoSeznam = new RobHistorickeAifoSeznam();

            try
            {
                // Queries the storage selected by enUloziste.RUIAN.
                var connector = DataConnector.GetInstance(SQLConfig.enUloziste.RUIAN);
                using (OleDbCommand command = connector.GetNewCommand())
                {
                    // OleDb binds ? placeholders by position, not by name, so parameters must be
                    // added in the order their placeholders appear; the names are only labels.
                    command.CommandText = @"SELECT h.id_rob_historicke_aifo, h.id_rob_osoba, h.neplatne_aifo, h.ais, h.kod_agenda, h.aifo, h.datum_zmeny 
                                          FROM kzr_rob_historicke_aifo h 
                                          WHERE h.ais = ? 
                                          AND h.kod_agenda = ? 
                                          AND h.datum_zmeny >= ?";
                    
                    command.Parameters.Add("@ais", OleDbType.Integer).Value = ais;
                    command.Parameters.Add("@kod_agenda", OleDbType.VarChar, 15).Value = kodAgenda;
                    command.Parameters.Add("@datum_od", OleDbType.Date).Value = datumOd;

                    // The optional upper bound is appended to the text and to the parameters after
                    // the three fixed ones, keeping positions aligned.
                    if (datumDo.HasValue)
                    {
                        command.CommandText += " AND h.datum_zmeny <= ?";
                        command.Parameters.Add("@datum_do", OleDbType.Date).Value = datumDo.Value;
                    }

                    // ORDER BY is appended last so it follows any optional condition.
                    command.CommandText += " ORDER BY h.datum_zmeny";

                    var rows = connector.GetData(command).Rows;
                    foreach (System.Data.DataRow row in rows)
                    {
                        // Each row is read through the business type's row constructor, then
                        // copied field by field into the service object, each with its own OK
                        // status.
                        var historickeAifo = new Syvafen.KZR.Business.RobHistorickeAifo(row);
                        var netHistorickeAifo = new RobNetHistorickeAifo
                        {
                            Aifo = historickeAifo.Aifo,
                            Ais = historickeAifo.Ais,
                            IdHistorickeAifo = historickeAifo.IdHistorickeAifo,
                            KodAgenda = historickeAifo.KodAgenda,
                            NeplatneAifo = historickeAifo.NeplatneAifo,
                            DatumZmeny = historickeAifo.DatumZmeny,
                            IdRobOsoba = historickeAifo.IdRobOsoba,
                            Status = new Status
                            {
                                Stav = enStav.OK,
                                PopisStavu = "Úspěšně načteno neplatné AIFO.",
                                KodStav = 0
                            }
                        };
                        robHistorickeAifoSeznam.Seznam.Add(netHistorickeAifo);
                    }

                }

                // Set only after every row was read; an empty result is still reported as OK.
                robHistorickeAifoSeznam.Status = new Status
                {
                    Stav = enStav.OK,
                    PopisStavu = "Seznam neplatných AIFO úspěšně načten.",
                    KodStav = 0
                };
            }
            catch (Exception ex)
            {
                // The status is set and the exception traced, but the rethrow passes the exception
                // to the caller, so this list is not returned.
                robHistorickeAifoSeznam.Status = new Status
                {
                    Stav = enStav.ChybaObecna,
                    PopisStavu = "Chyba při načítání neplatných AIFO: " + ex.Message,
                    KodStav = -1
                };
                new Syvafen.Core.TraceLog().TraceException(ex, "Service.RobCtiSeznamNeplatneAifo", Syvafen.Core.enTraceLineType.Error);
                throw;
            }

            return robHistorickeAifoSeznam;
        }

        /// <summary>
        /// Returns ROB persons due for notification between the two dates for the caller's AIS and
        /// agenda; authorization and mapping run with online access set to false.
        /// </summary>
        internal static RobNETOsobaSeznam RobCtiSeznamZmen(string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo, PrihlasovaciToken prihlasovaciToken)
        {
            RobNETOsobaSeznam robNETOsobaSeznam = new RobNETOsobaSeznam();
            //přenáším z connectorů, v connectorech musí být kontrola taky (kvuli serverum kde je pouzivan dll connector a neni nainstalovan Connector) 
            if (datumNotifikaceOd < new DateTime(2012, 7, 1))
            {
                robNETOsobaSeznam.Status.Stav = enStav.ChybaData;
                robNETOsobaSeznam.Status.PopisStavu = "datumOd musí být větší než 31.6.2012";
            }

            if (robNETOsobaSeznam.Status.Stav == enStav.OK)
            {
                // Evaluated only after the date check passes.
                bool jePouzitoLokalniULozisteRIAN = new AuthService().ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

                //****************** Kontrola oprávnění  *****************
                PrihlasovaciToken prihlasovaciTokenKZR = prihlasovaciToken;
                AutorizacniToken autorizacniToken;
                // The authorization result replaces the whole status created above.
                robNETOsobaSeznam.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, false, out autorizacniToken, prihlasovaciToken);

                if (robNETOsobaSeznam.Status.Stav == enStav.OK)
                {
                    // The token's AIS code is turned into its numeric id for the lookup; a null
                    // datumNotifikaceDo is passed on as is.
                    foreach (RobOsoba robOsoba in RobOsoba.DejSeznamOsobaProNotifikace((new AisData()).GetIdAisByCode(prihlasovaciTokenKZR.KodAis), agenda, datumNotifikaceOd, datumNotifikaceDo))
                    {
                        RobNetOsoba robNetOsoba = new RobNetOsoba();
                        // The legal-log text returned by the mapping is not used, so this method
                        // writes no LogZakonny record.
                        naplneniAtributuRobNetOsoba(robNetOsoba, robOsoba, autorizacniToken, false, prihlasovaciToken, jePouzitoLokalniULozisteRIAN);
                        robNETOsobaSeznam.SeznamOsob.Add(robNetOsoba);
                    }

                    // An empty change list is reported as ChybaData, not as an OK empty result.
                    if (robNETOsobaSeznam.SeznamOsob.Count == 0)
                    {
                        robNETOsobaSeznam.Status.Stav = enStav.ChybaData;
                        robNETOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                    }

                }
            }

            return robNETOsobaSeznam;
        }

        /// <summary>
        /// Reports when ROB notifications were last downloaded into local storage, taken from the
        /// schedulers of the caller's AIS.
        /// </summary>
        internal static RuianDatum RobDejDatumAktualizaceLU(PrihlasovaciToken prihlasovaciToken)
        {
            // Defaults describe "no date recorded" and are returned as they stand when no ROB
            // scheduler has a completion time.
            RuianDatum ruianDatum = new RuianDatum();
            ruianDatum.Datum = DateTime.MinValue;
            ruianDatum.Status.Stav = enStav.ChybaData;
            ruianDatum.Status.PopisStavu = "Datum naposledy stažených notifikací do LÚ ROB není v databázi KZR uvedeno.";

            try
            {
                foreach (Scheduler scheduler in new SchedulerSeznam(new Ais(new AisData().GetIdAisByCode(prihlasovaciToken.KodAis))))
                {
                    // The first ROB scheduler with a completion time wins, and its Chyba text is
                    // copied into PopisStavu even though Stav is OK.
                    if (scheduler.Registr == enRegistr.ROB && scheduler.PosledniDokonceni.HasValue)
                    {
                        ruianDatum.Datum = scheduler.PosledniDokonceni.Value;
                        ruianDatum.Status.Stav = enStav.OK;
                        ruianDatum.Status.PopisStavu = scheduler.Chyba;
                        break;
                    }
                }
            }
            catch (Exception ex)
            {
                // Exceptions are not rethrown; the full exception text, stack trace included, goes
                // into the description.
                ruianDatum.Status.Stav = enStav.ChybaObecna;
                ruianDatum.Status.PopisStavu = ex.ToString();
            }

            return ruianDatum;
        }

        /// <summary>
        /// Reads one legal or natural person from ROS by IČO. Authorization is done by the caller
        /// and arrives as status and token, and nothing is fetched unless that status is OK.
        /// </summary>
        internal static RosNetOsoba RosCtiICO(int ico, AutorizacniToken autorizacniToken, Status status, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
        {
            RosNetOsoba rosNetOsoba = new RosNetOsoba();
            // Later messages are appended with +=, so text already in the passed status stays in
            // front.
            rosNetOsoba.Status = status;

            if (rosNetOsoba.Status.Stav == enStav.OK)
            {
                //  Rezervuji pro Log zakonny (provadim tady, protoze potrebuju jasne rict "co jsem zadal" a pokud by se kontroloval filtr v nasledujicim if a pak se mazal)
                StringBuilder retezecLogZakonny = null;

                // mam na vyber z dvou moznosti, ze beru data: 1 - ISZR/ROS_CTI_SEZNAM_ICO2, nebo z 2 - LU
                if (jePozadovanOnlinePristup)
                {                      
                    // The ISZR request takes a list of IČO; a single-item list is sent.
                    List<int> seznamIco = new List<int>();
                    seznamIco.Add(ico);
                    var response = ZpracovaniRosCtiSeznamIco2.PosliZadost(prihlasovaciToken, autorizacniToken, seznamIco);
                    //-----
                    if (response.OdpovedInfo.Status.VysledekKod != Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekKodType.Chyba && response.RosOdpoved != null &&
                        response.RosOdpoved.RosCtiSeznamIco2DataResponse != null && response.RosOdpoved.RosCtiSeznamIco2DataResponse.AplikacniStatus.VysledekKod != Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekKodType.Chyba)
                    {
                        // Reached when neither ISZR nor ROS reported Chyba, so non-OK results
                        // short of Chyba also count here, unlike the ROB path, which requires OK.
                        StringBuilder strBlderr = new StringBuilder();
                        // A not-found list takes priority: when present, only its details are
                        // reported and found persons are not mapped.
                        if (response.RosOdpoved.RosCtiSeznamIco2DataResponse.NenalezenaIco != null)
                        {
                            rosNetOsoba.Status.Stav = enStav.ChybaData;
                            foreach (var item in response.RosOdpoved.RosCtiSeznamIco2DataResponse.NenalezenaIco)
                            {
                                // Each line reads "subcode - description (IČO n)" followed by two
                                // line breaks.
                                strBlderr.Append(string.Format("    {0} - {1} (IČO {2}){3}{3}",
                                    item.VysledekDetail.VysledekSubKod, item.VysledekDetail.VysledekPopis, item.Ico.ToString(), Environment.NewLine));
                            }
                            if (strBlderr.Length > 0)
                            {
                                rosNetOsoba.Status.PopisStavu += strBlderr.ToString();
                            }
                        }
                        else if (response.RosOdpoved.RosCtiSeznamIco2DataResponse.NalezeneOsoby != null)
                        {
                            // Items hold legal and natural persons as different runtime types;
                            // exact type comparison picks the matching overload, and items of
                            // other types are skipped.
                            foreach (var itemOsoba in response.RosOdpoved.RosCtiSeznamIco2DataResponse.NalezeneOsoby.Items)
                            {
                                if(itemOsoba.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiSeznamIco2.PravnickaOsobaResponse2Type))
                                {
                                    // Every mapped item overwrites the log text and fills the same
                                    // rosNetOsoba, so with several items the last one's text is
                                    // logged.
                                    retezecLogZakonny = naplneniAtributuRosNetOsobaCtiIco(ico, rosNetOsoba, 
                                        (Syvafen.KZR.ISZR.RosCtiSeznamIco2.PravnickaOsobaResponse2Type)itemOsoba, response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                }

                                if (itemOsoba.GetType() == typeof(Syvafen.KZR.ISZR.RosCtiSeznamIco2.FyzickaOsobaResponse2Type))
                                {
                                    retezecLogZakonny = naplneniAtributuRosNetOsobaCtiIco(ico, rosNetOsoba,
                                        (Syvafen.KZR.ISZR.RosCtiSeznamIco2.FyzickaOsobaResponse2Type)itemOsoba, response, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken, false);
                                }

                                
                            }
                        }
                        else
                        {
                            // A successful answer with neither list gets a locally built not-found
                            // detail, formatted like the details ISZR reports.
                            Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekDetailType vysledekDetail = new Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekDetailType();
                            vysledekDetail.VysledekPopis = "IČO nenalezeno";
                            vysledekDetail.VysledekSubKod = Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekSubKodRosType.Item4;

                            strBlderr.Append(string.Format("    {0} - {1}{2}{2}", vysledekDetail.VysledekSubKod, vysledekDetail.VysledekPopis, Environment.NewLine));
                            rosNetOsoba.Status.PopisStavu += strBlderr.ToString();
                            rosNetOsoba.Status.Stav = enStav.ChybaData;
                        }
                    }
                    else
                    {
                        rosNetOsoba.Status.Stav = enStav.ChybaData;
                        // The message starts with the name of the ISZR result code, e.g. "Chyba
                        // dle nastavených kritérií …".
                        rosNetOsoba.Status.PopisStavu = response.OdpovedInfo.Status.VysledekKod + " dle nastavených kritérií nebyla nalezena žádná osoba. ";

                        // Seskladani popisu stavu pro pripad chyby

                        Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] idmDetails = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[response.OdpovedInfo.Status.VysledekDetail.Length];
                        // The array is sized to the detail count and the index starts at -1 and is
                        // pre-incremented, so the first detail lands at 0 and the array is filled
                        // exactly.
                        int aktualniDetail = -1;
                        foreach(Syvafen.KZR.ISZR.RosCtiSeznamIco2.StatusTypeVysledekDetail detail in response.OdpovedInfo.Status.VysledekDetail)
                        {
                            Syvafen.IDM.ISZR.StatusTypeVysledekDetail idmDetail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail();
                            // Copies ROS details into the IDM ISZR types so the IDM formatter can
                            // be reused; enum values convert by number, so both enums must keep
                            // matching numbering.
                            idmDetail.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)detail.VysledekSubKod;
                            idmDetail.VysledekPopis = detail.VysledekPopis;
                            idmDetails[++aktualniDetail] = idmDetail; 
                        }

                        Syvafen.IDM.ISZR.StatusType idmStatus = new Syvafen.IDM.ISZR.StatusType
                        {
                            VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)response.OdpovedInfo.Status.VysledekKod,
                            VysledekDetail = idmDetails
                        };

                        // Rebuilds the response info with the same ids and response time and the
                        // converted status.
                        var novaOdpovedInfo = new Syvafen.IDM.ISZR.OdpovedInfoType
                        {
                            AgendaZadostId = response.OdpovedInfo.AgendaZadostId,
                            CasOdpovedi = response.OdpovedInfo.CasOdpovedi,
                            IszrZadostId = response.OdpovedInfo.IszrZadostId,
                            RegOdpovedId = response.OdpovedInfo.RegOdpovedId,
                            Status = idmStatus
                        };
                        StringBuilder stavPopis = new StringBuilder();
                        Syvafen.IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(novaOdpovedInfo, ref stavPopis);


                        // Application details are appended only when a ROS answer exists and its
                        // status is not OK.
                        if ((response.RosOdpoved != null) && (response.RosOdpoved.RosCtiSeznamIco2DataResponse != null) && response.RosOdpoved.RosCtiSeznamIco2DataResponse.AplikacniStatus.VysledekKod != Syvafen.KZR.ISZR.RosCtiSeznamIco2.VysledekKodType.OK)
                        {
                            foreach (var item in response.RosOdpoved.RosCtiSeznamIco2DataResponse.AplikacniStatus.VysledekDetail)
                                stavPopis.Append(string.Format("    {0} - {1}{2}{2}", item.VysledekSubKod, item.VysledekPopis, Environment.NewLine));
                        }
                        if (stavPopis.Length > 0)
                        {
                            // Appended to the message set above rather than replacing it, unlike
                            // the ROB path.
                            rosNetOsoba.Status.PopisStavu += stavPopis.ToString();
                        }                        
                    }
                }
                else
                {
                    // The constructor loads the local record for this IČO, AIS code and the
                    // token's agenda; IdRosOsoba > 0 marks a found record.
                    RosOsoba rosOsoba = new RosOsoba(ico, prihlasovaciToken.KodAis, autorizacniToken.KodAgenda);
                    if (rosOsoba.IdRosOsoba > 0)
                    {
                        retezecLogZakonny = naplneniAtributuRosNetOsoba(rosNetOsoba, rosOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    }
                    else
                    {
                        rosNetOsoba.Status.Stav = enStav.ChybaData;
                        rosNetOsoba.Status.PopisStavu = "Osoba IČ = " + ico + " nebyla v LU nalezena";
                    }
                }

                //Vytvoření záznamu do logu zákonného
                if (retezecLogZakonny != null && retezecLogZakonny.Length > 2)
                {
                    bool jeVytvoren;
                    string chybaVytvoreni;
                    // Same trim as in the ROB lookup: the last two characters of the collected
                    // text are dropped before storing.
                    LogZakonny.VytvoritNovyLogZakonny(out jeVytvoren, out chybaVytvoreni, autorizacniToken, prihlasovaciToken, retezecLogZakonny.ToString(0, retezecLogZakonny.Length - 2));

                    if (!jeVytvoren)
                    {
                        // On logging failure a fresh object replaces the filled one, so neither
                        // person data nor the earlier status text are returned.
                        rosNetOsoba = new RosNetOsoba();
                        rosNetOsoba.Status.Stav = enStav.ChybaLogovani;
                        rosNetOsoba.Status.PopisStavu = chybaVytvoreni;
                    }
                }
            }

            // When the incoming status was not OK, it comes back unchanged with no person data.
            return rosNetOsoba;
        }
        #endregion Invokace public Netcentrickych metod
    }
}
