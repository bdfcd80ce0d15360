/*
 * Reads person records from the AISEO register through ISZR requests and maps them onto
 * AiseoNetOsoba objects, each carrying a Status that describes the outcome. Both entry points
 * first call AutorizaceOpravneniVytvoreniStatusu. It validates the agenda, activity, purpose and
 * application code, obtains an AutorizacniToken for read access and returns a Status, and the ISZR
 * request is sent only when that status is OK. AiseoCtiAifo reads one person by AIFO, while
 * AiseoCtiPodleUdaju searches by name, birth number or birth date and returns a list. Full person
 * records are copied field by field by a naplneniAtributuAiseoNetOsobaCtiAifo overload, chosen by
 * the compile-time types of the response parts.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using System;
using System.Linq;
using System.Text;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Reads one person by AIFO. When the method returns, the result is the object created
        /// below. On any failure its Status holds the state and description, and its person fields
        /// are left unfilled, so callers must check Status.Stav before reading data.
        /// </summary>
        internal static AiseoNetOsoba AiseoCtiAifo(string agenda, string cinnost, string duvodUcel,
                                                   string kodAplikace, Guid aifo,
                                                   PrihlasovaciToken prihlasovaciToken)
        {
            // The result object is created first, so every exit path returns the same instance
            // with whatever Status it has reached.
            AiseoNetOsoba aiseoNETOsoba = new AiseoNetOsoba();

            AuthService authService = new AuthService();
            authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);

            // The rest of the method runs only while the status of the new result object is OK.
            if (aiseoNETOsoba.Status.Stav == enStav.OK)
            {
                // Initialised to null for the out parameter. It is set only after the input
                // parameters pass validation, and it is used only when the returned status is OK.
                AutorizacniToken autorizacniToken = null;
                // The authorization status replaces the result's Status, so a validation or
                // authorization failure is returned to the caller with its description unchanged.
                // Online access is requested (true), so the local-storage check inside cannot
                // reject the AISEO registry.
                aiseoNETOsoba.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.AISEO, true, out autorizacniToken, prihlasovaciToken);

                if (aiseoNETOsoba.Status.Stav == enStav.OK)
                {
                    Syvafen.KZR.ISZR.AiseoCtiAifo2.AiseoCtiAifo2ResponseType iszrOdpoved;
                    // Sends the ISZR request with both tokens. The response type comes from the
                    // AiseoCtiAifo2 namespace, which decides the
                    // naplneniAtributuAiseoNetOsobaCtiAifo overload picked below.
                    iszrOdpoved = ZpracovaniAiseoCtiAifo2.PosliZadost(prihlasovaciToken, autorizacniToken, aifo);

                    // Only the top-level ISZR result code is tested here. A top-level OK can still
                    // carry no person, which is handled by the osobaNactena flag.
                    if (iszrOdpoved.OdpovedInfo.Status.VysledekKod == Syvafen.KZR.ISZR.AiseoCtiAifo2.VysledekKodType.OK)
                    {
                        // Stays false unless every nested response part exists and the AISEO
                        // application status is OK. Any missing level ends in the same "no person
                        // found" status.
                        bool osobaNactena = false;
                        if (iszrOdpoved.AiseoOdpoved != null)
                        {
                            if (iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse != null)
                            {
                                if (iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.AiseoAplikacniStatus.VysledekAiseoKodType == Syvafen.KZR.ISZR.AiseoCtiAifo2.VysledekKodType.OK)
                                {
                                    // The AIFO is taken from the input rather than from the
                                    // response, because the request asked for exactly this
                                    // identifier.
                                    aiseoNETOsoba.Aifo = aifo;

                                    // The AIFO state is computed from the authorization token
                                    // before the remaining attributes are copied.
                                    aiseoNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, IDM.ISZR.StavType.RefAgModul, enOpravneniROB.Aifo, true);
                                    // Fills addresses, relatives, dates and the other attributes
                                    // from the returned person. The AIFO map is passed so that
                                    // linked persons can have their identifiers resolved.
                                    naplneniAtributuAiseoNetOsobaCtiAifo(iszrOdpoved.MapaAifo, aiseoNETOsoba, iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba, autorizacniToken, prihlasovaciToken);
                                    osobaNactena = true;
                                }
                            }
                        }
                        // Reached both when the response nesting is incomplete and when the AISEO
                        // application status is not OK. The caller gets ChybaData with the generic
                        // message in either case.
                        if (!osobaNactena)
                        {
                            aiseoNETOsoba.Status.Stav = enStav.ChybaData;
                            aiseoNETOsoba.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";
                        }
                    }
                    else
                    {
                        // A generic message is set first and is replaced below only if error
                        // details were collected.
                        aiseoNETOsoba.Status.Stav = enStav.ChybaData;
                        aiseoNETOsoba.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                        StringBuilder strErrorDetail = new StringBuilder();
                        // Appends the ISZR response-info details to the builder, which is passed
                        // by reference.
                        ZpracovaniStatus.ZpracujOdpovedInfo(iszrOdpoved.OdpovedInfo, ref strErrorDetail);

                        // ROB sub-results are appended only when the ROB part is present and its
                        // application status is not OK.
                        if (iszrOdpoved.RobOdpoved != null)
                        {
                            if (iszrOdpoved.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.AiseoCtiAifo2.VysledekKodType.OK)
                            {
                                foreach (Syvafen.KZR.ISZR.AiseoCtiAifo2.RobAplikacniStatusTypeVysledekDetail item in iszrOdpoved.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekDetail)
                                {
                                    // Each detail is formatted as four spaces, the subcode, " - "
                                    // and the description, followed by two newlines. For subcode
                                    // 12 and description "X", the text added is "    12 - X" and
                                    // then an empty line.
                                    strErrorDetail.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, item.VysledekSubKod, item.VysledekPopis));
                                }
                            }
                        }
                        // An empty builder means no detail came back, so the generic "not found"
                        // text is kept.
                        if (strErrorDetail.Length > 0)
                        {
                            aiseoNETOsoba.Status.PopisStavu = strErrorDetail.ToString();
                        }
                    }
                }
            }
            return aiseoNETOsoba;
        }

        /// <summary>
        /// Searches persons by filter and returns a list with a Status. Filter errors,
        /// authorization errors, empty results and failure of the legal log are all reported
        /// through Status. Any exception thrown inside is rethrown wrapped, with the call
        /// parameters in the message.
        /// </summary>
        internal static AiseoNetOsobaSeznam AiseoCtiPodleUdaju(string agenda, string cinnost, string duvodUcel,
                                                               string kodAplikace,
                                                               AiseoNetOsobaFiltr aiseoNETOsobaFiltr,
                                                             PrihlasovaciToken prihlasovaciToken)
        {
            AiseoNetOsobaSeznam aiseoOsobaSeznam = new AiseoNetOsobaSeznam();
            AuthService authService = new AuthService();

            try
            {
                if (aiseoNETOsobaFiltr != null)
                {
                    // The non-short-circuit & and | operators evaluate every check. A filter is
                    // rejected when both surname and birth surname are blank, or the first name is
                    // blank, or both birth number and birth date are null. Example: first name
                    // "Jan", blank surname, birth surname "Novak" and a birth date set are
                    // accepted; the same filter without a birth date and birth number is rejected.
                    if ((string.IsNullOrWhiteSpace(aiseoNETOsobaFiltr.Prijmeni) & (string.IsNullOrWhiteSpace(aiseoNETOsobaFiltr.RodnePrijmeni))) | (string.IsNullOrWhiteSpace(aiseoNETOsobaFiltr.Jmeno)) | (aiseoNETOsobaFiltr.RodneCislo == null & aiseoNETOsobaFiltr.DatumNarozeni == null))
                    {
                        aiseoOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                        aiseoOsobaSeznam.Status.PopisStavu = "Nepovolená kombinace filtračních údajů osoby.";
                    }
                }
                else
                {
                    // A null filter is turned into an input-parameter error instead of an
                    // exception. This also keeps the filter from being dereferenced when the
                    // request is built later.
                    aiseoOsobaSeznam.Status.Stav = enStav.ChybaVstupnichParametru;
                    aiseoOsobaSeznam.Status.PopisStavu = "Filtr osoby nesmí být null.";
                }

                // From here on, the filter is known to be non-null and to satisfy the combination
                // rule above.
                if (aiseoOsobaSeznam.Status.Stav == enStav.OK)
                {
                    AutorizacniToken autorizacniToken = null;
                    // The search is authorized against the ROB registry with online access
                    // requested. The resulting status replaces the list status.
                    aiseoOsobaSeznam.Status = AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace,
                                                                                  enRegistr.ROB, true,
                                                                                  out autorizacniToken,
                                                                                  prihlasovaciToken);
                    if (aiseoOsobaSeznam.Status.Stav == enStav.OK)
                    {
                        // Collects the localized AIFO item name once per person found. The
                        // collected text is written to the legal log after the search.
                        StringBuilder strErrorDetail = new StringBuilder();

                        Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.AiseoCtiPodleUdaju2ResponseType iszrOdpoved = ZpracovaniAiseoCtiPodleUdaju2.PosliZadost(prihlasovaciToken, autorizacniToken, aiseoNETOsobaFiltr.Jmeno, aiseoNETOsobaFiltr.Prijmeni, aiseoNETOsobaFiltr.RodnePrijmeni, aiseoNETOsobaFiltr.RodneCislo, aiseoNETOsobaFiltr.DatumNarozeni);

                        // Created before the branch so that the single-person path below can fill
                        // and add this same instance.
                        AiseoNetOsoba aiseoNetOsoba = new AiseoNetOsoba();
                        // The bulk path is taken when the top-level code is not ChybaData and the
                        // ROB bulk AIFO response is present. Otherwise the method tries the single
                        // full AISEO person.
                        if (iszrOdpoved.OdpovedInfo.Status.VysledekKod != Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.VysledekKodType.ChybaData
                            && iszrOdpoved.RobOdpoved != null
                            && iszrOdpoved.RobOdpoved.RobOverHromadneAifoDataResponse != null)
                        {
                            // On the bulk path, each person gets only the resolved AIFO and its
                            // state. No other attributes are copied.
                            foreach (Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.RobOverHromadneAifoDataResponseTypeOsoba osobaAifo in iszrOdpoved.RobOdpoved.RobOverHromadneAifoDataResponse.Osoba)
                            {
                                aiseoNetOsoba = new AiseoNetOsoba();
                                // Resolves the person's AIFO through the response's AIFO map,
                                // using the value from the bulk result.
                                aiseoNetOsoba.Aifo = ZpracovaniCommon.DejAifo(iszrOdpoved.MapaAifo, osobaAifo.Aifo.Value);
                                aiseoNetOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, IDM.ISZR.StavType.RefAgModul, enOpravneniROB.Aifo, true);
                                // One entry is appended per person, so the log text grows with the
                                // number of persons returned. With three persons, the item name
                                // appears three times.
                                strErrorDetail.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));
                                aiseoOsobaSeznam.SeznamOsob.Add(aiseoNetOsoba);
                            }
                        }
                        else
                        {
                            // The single-person path requires the AISEO part, its data response
                            // and an OK AISEO application status. Otherwise the search is reported
                            // as having found nobody.
                            if (iszrOdpoved.AiseoOdpoved != null
                                && iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse != null
                                && iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.AiseoAplikacniStatus.VysledekAiseoKodType == Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.VysledekKodType.OK)
                            {
                                // Uses the AiseoCtiPodleUdaju2 response types, so a different
                                // overload from the one in AiseoCtiAifo is chosen. Nothing is
                                // appended to strErrorDetail on this path, so the legal log below
                                // is written only after the bulk path.
                                naplneniAtributuAiseoNetOsobaCtiAifo(iszrOdpoved.MapaAifo, aiseoNetOsoba, iszrOdpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba, autorizacniToken, prihlasovaciToken);
                                aiseoOsobaSeznam.SeznamOsob.Add(aiseoNetOsoba);
                            }
                            else
                            {
                                // As in AiseoCtiAifo, a generic message is kept unless details are
                                // gathered into strChybaDetail.
                                aiseoOsobaSeznam.Status.Stav = enStav.ChybaData;
                                aiseoOsobaSeznam.Status.PopisStavu = "Dle nastavených kritérií nebyla nalezena žádná osoba.";

                                StringBuilder strChybaDetail = new StringBuilder();
                                ZpracovaniStatus.ZpracujOdpovedInfo(iszrOdpoved.OdpovedInfo, ref strChybaDetail);
                                // Here the ROB data response is also checked for null before its
                                // application status is read.
                                if (iszrOdpoved.RobOdpoved != null && iszrOdpoved.RobOdpoved.RobCtiAifoDataResponse != null)
                                {
                                    if (iszrOdpoved.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekRobKodType != Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.VysledekKodType.OK)
                                    {
                                        foreach (Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.RobAplikacniStatusTypeVysledekDetail item in iszrOdpoved.RobOdpoved.RobCtiAifoDataResponse.RobAplikacniStatus.VysledekDetail)
                                        {
                                            // Same formatting as in AiseoCtiAifo: four spaces,
                                            // subcode, " - ", description and two newlines per
                                            // detail.
                                            strChybaDetail.Append(string.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, item.VysledekSubKod, item.VysledekPopis));
                                        }
                                    }
                                }
                                if (strChybaDetail.Length > 0)
                                {
                                    aiseoOsobaSeznam.Status.PopisStavu = strChybaDetail.ToString();
                                }
                            }
                        }
                            // The legal log is written only when more than two characters were
                            // collected.
                            if (strErrorDetail != null && strErrorDetail.Length > 2)
                            {
                                bool uspesnaZmena;
                                string stavProvedeniZmeny;

                                // The final two characters of the collected text are dropped
                                // before logging. For a builder of length 30, characters 0 to 27
                                // are sent.
                                LogZakonny.VytvoritNovyLogZakonny(out uspesnaZmena, out stavProvedeniZmeny, autorizacniToken, prihlasovaciToken, strErrorDetail.ToString(0, strErrorDetail.Length - 2));
                                // If the log entry could not be created, the persons already found
                                // are discarded. The caller then receives no data together with
                                // ChybaLogovani and the logging layer's description.
                                if (!uspesnaZmena)
                                {
                                    aiseoOsobaSeznam.SeznamOsob.Clear();
                                    aiseoOsobaSeznam.Status.Stav = enStav.ChybaLogovani;
                                    aiseoOsobaSeznam.Status.PopisStavu = stavProvedeniZmeny;
                                }
                            }
                    }
                }
            }
            catch (Exception ex)
            {
                // Wraps any failure with agenda, activity, purpose, application code and the
                // current status description. The original exception is kept as the inner
                // exception.
                throw new Exception($"Chyba při volání AiseoCtiPodleUdaju - parametry {agenda}  {cinnost}  {duvodUcel}  {kodAplikace} " + aiseoOsobaSeznam.Status.PopisStavu, ex);
            }


            return aiseoOsobaSeznam;
        }
        /// <summary>
        /// Shared guard for the read operations. It validates the four parameters with the
        /// application-code check on, requests read authorization for the given registry, and then
        /// checks whether local storage is used. Whenever validation passes, the token comes back
        /// through the out parameter. Callers should use it only when the returned status is OK.
        /// </summary>
        internal static Status AutorizaceOpravneniVytvoreniStatusu(string agenda, string cinnost, string duvodUcel, string kodAplikace,
                                                                          enRegistr registr,
                                                                          bool jePozadovanOlinePristup,
                                                                          out AutorizacniToken autorizacniToken,
                                                                          PrihlasovaciToken prihlasovaciToken)
        {
            AuthService authService = new AuthService();
            // The out parameter must be assigned on every path. It stays null when validation
            // fails, because authorization is never attempted then.
            autorizacniToken = null;
            Status status = new Status();
            // The status starts as OK. kontrolaVstupnichParametru only ever moves it to an error
            // state.
            status.Stav = enStav.OK;

            // Passes true, so the application code is checked as well as agenda, activity and
            // purpose.
            kontrolaVstupnichParametru(status, agenda, cinnost, duvodUcel, kodAplikace, true);
            if (status.Stav == enStav.OK)
            {
                // Always requests read access (Cteni), whatever the registry.
                autorizacniToken = authService.AutorizaceOpravneni(prihlasovaciToken, registr, enTypPristupu.Cteni, kodAplikace, agenda, cinnost, duvodUcel);
                if (autorizacniToken.StavAutorizace == enStavAutorizace.OK)
                {
                    bool pouzitiLokalnihoUloziste = false;
                    // Only ROB, ROS and RUIAN have a local-storage query. For any other registry,
                    // including AISEO, the flag stays false.
                    switch (registr)
                    {
                        case enRegistr.ROB:
                            pouzitiLokalnihoUloziste = authService.ZjistiPouzitiLokalnihoUlozisteROB(prihlasovaciToken.KodAis, prihlasovaciToken);
                            break;
                        case enRegistr.ROS:
                            pouzitiLokalnihoUloziste = authService.ZjistiPouzitiLokalnihoUlozisteROS(prihlasovaciToken.KodAis, prihlasovaciToken);
                            break;
                        case enRegistr.RUIAN:
                            pouzitiLokalnihoUloziste = authService.ZjistiPouzitiLokalnihoUlozisteRUIAN(prihlasovaciToken.KodAis, prihlasovaciToken);
                            break;
                    }

                    // An error is reported only when local storage is not used and online access
                    // was not requested. Both callers in this class pass true, so for them this
                    // check never fails.
                    if (!pouzitiLokalnihoUloziste && !jePozadovanOlinePristup)
                    {
                        status.Stav = enStav.ChybaVstupnichParametru;
                        status.PopisStavu = "Jsou požadována data z LU, které není povoleno";
                    }
                }
                else
                {
                    // An authorization failure takes its description from the token.
                    status.Stav = enStav.ChybaAutorizace;
                    status.PopisStavu = autorizacniToken.PopisStavu;
                }
            }

            return status;
        }

        /// <summary>
        /// Pokud u předaných vstupních parametrů nejsou splněny konvence, je status.Stav nastaven na ChybaVstupnichParametru
        /// a jako status.PopisStavu jsou naznačeny konkrétní problémy ve vstupních parametrech
        /// </summary>
        private static void kontrolaVstupnichParametru(Status status, string agenda, string cinnost,
                                                               string duvodUcel, string kodAplikace, bool kontrolovatkodAplikace = false)
        {
            if (string.IsNullOrWhiteSpace(agenda))
            {
                status.Stav = enStav.ChybaVstupnichParametru;
                status.PopisStavu = "Vstupní parametr agenda musí být zadán" + Environment.NewLine;
            }
            if (string.IsNullOrWhiteSpace(cinnost))
            {
                status.Stav = enStav.ChybaVstupnichParametru;
                status.PopisStavu += "Vstupní parametr cinnost musí být zadán" + Environment.NewLine;
            }
            if (string.IsNullOrWhiteSpace(duvodUcel))
            {
                status.Stav = enStav.ChybaVstupnichParametru;
                status.PopisStavu += "Vstupní parametr duvodUcel musí být zadán" + Environment.NewLine;
            }
            // The application code is checked only when the caller asks for it, because the
            // parameter defaults to false.
            if ((kontrolovatkodAplikace) && (string.IsNullOrWhiteSpace(kodAplikace)))
            {
                status.Stav = enStav.ChybaVstupnichParametru;
                status.PopisStavu += "Vstupní parametr kodAplikace musí být zadán";
            }
        }
        /// <summary>
        /// Copies a full AISEO person record onto the target object; this overload takes the
        /// AiseoCtiPodleUdaju2 person with an unqualified MapaAifoType. Values absent from the
        /// response leave the matching target properties unchanged. Parents are set only when
        /// Rodice exists, and dates only when their Specified flag is true.
        /// </summary>
        private static void naplneniAtributuAiseoNetOsobaCtiAifo(MapaAifoType mapaAifo, AiseoNetOsoba aiseoNETOsoba, Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.AiseoCtiAifo2DataResponseV01TypeOsoba osobaResponse, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            aiseoNETOsoba.AdresaPobytu = naplneniAdresy(osobaResponse.OsobaEO.AdresaPob);
            // The delivery address is the only address mapping that also needs the tokens.
            aiseoNETOsoba.DorucovaciAdresa = naplneniDorucovaciAdresy(osobaResponse.OsobaEO.DAdresa, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.MistoNarozeni = naplneniMistaNarozeni(osobaResponse.OsobaEO.MistoNarozeni);
            aiseoNETOsoba.MistoUmrti = naplneniMistaUmrti(osobaResponse.OsobaEO.MistoUmrti);

            // Matka and Otec are filled only when the parents block exists. Otherwise they keep
            // the values the object already had.
            if (osobaResponse.OsobaEO.Rodice != null)
            {
                aiseoNETOsoba.Matka = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Matka, mapaAifo, autorizacniToken, prihlasovaciToken);
                aiseoNETOsoba.Otec = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Otec, mapaAifo, autorizacniToken, prihlasovaciToken);
            }
            aiseoNETOsoba.Zpusobilost = naplneniZpusobilosti(osobaResponse.OsobaEO.Zpusobilost);
            // Children receive the whole OsobaEO instead of a sub-element, together with the AIFO
            // map and tokens.
            aiseoNETOsoba.Deti = naplneniDeti(osobaResponse.OsobaEO, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.PartMan = naplneniPartMan(osobaResponse.OsobaEO.Partner, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.Opatrovnik = naplneniOpatrovnik(osobaResponse.OsobaEO.Opatrovnik);
            aiseoNETOsoba.PartManPuvodni = naplneniPartManPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.OsobaDatumy = naplneniOsobaDatumy(osobaResponse.OsobaEO.Datumy);
            aiseoNETOsoba.JmenoPuvodni = naplneniJmenoPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.PrijmeniPuvodni = naplneniPrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.RodnePrijmeniPuvodni = naplneniRodnePrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.Jmeno = osobaResponse.OsobaEO.Jmeno;
            aiseoNETOsoba.Prijmeni = osobaResponse.OsobaEO.Prijmeni;
            // The Specified flag tells whether the birth date was sent, so an absent date is not
            // copied as a default value.
            if (osobaResponse.OsobaEO.DatumNarozeniSpecified)
            {
                aiseoNETOsoba.DatumNarozeni = osobaResponse.OsobaEO.DatumNarozeni;
            }
            if (osobaResponse.OsobaEO.DatumUmrtiSpecified)
            {
                aiseoNETOsoba.DatumUmrti = osobaResponse.OsobaEO.DatumUmrti;
            }
            // The residence dates arrive as strings and are parsed with DateTime.TryParse. A null
            // or unparseable value leaves PobytDo unchanged instead of throwing.
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCRDo, out DateTime test))
                {
                    aiseoNETOsoba.PobytDo = test;
                }
            }
            // AdresaDatumy is checked again for the start date, so each date is parsed on its own
            // and a failed end date does not block the start date.
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCROd, out DateTime test))
                {
                    aiseoNETOsoba.PobytOd = test;
                }
            }
            aiseoNETOsoba.Pohlavi = osobaResponse.OsobaEO.Pohlavi;
            aiseoNETOsoba.ProhlUmr = osobaResponse.OsobaEO.ProhlUmr;
            aiseoNETOsoba.RodneCislo = osobaResponse.OsobaEO.RodneCislo;
            aiseoNETOsoba.RodnePrijmeni = osobaResponse.OsobaEO.RodnePrijmeni;
            aiseoNETOsoba.RodStavKod = osobaResponse.OsobaEO.RodStavKod;
            aiseoNETOsoba.RodStavPl = osobaResponse.OsobaEO.RodStavPl;
            aiseoNETOsoba.RodStavTxt = osobaResponse.OsobaEO.RodStavTxt;
            // StavOsobyDo is copied only when its Specified flag is set.
            if (osobaResponse.OsobaEO.StavOsobyDoSpecified)
            {
                aiseoNETOsoba.StavOsobyDo = osobaResponse.OsobaEO.StavOsobyDo;
            }
            aiseoNETOsoba.StObcanKod = osobaResponse.OsobaEO.StObcanKod;
            aiseoNETOsoba.StObcanKodCSU = osobaResponse.OsobaEO.StObcanKodCSU;
            aiseoNETOsoba.StObcanTxt = osobaResponse.OsobaEO.StObcanTxt;
            aiseoNETOsoba.TypPobytuKod = osobaResponse.OsobaEO.TypPobytuKod;
            aiseoNETOsoba.TypPobytuTxt = osobaResponse.OsobaEO.TypPobytuTxt;
            aiseoNETOsoba.UmrCJ = osobaResponse.OsobaEO.UmrCJ;
            aiseoNETOsoba.UmrDatNPM = osobaResponse.OsobaEO.UmrDatNPM;
            aiseoNETOsoba.UmrInterval = osobaResponse.OsobaEO.UmrInterval;
            aiseoNETOsoba.UmrPlatnost = osobaResponse.OsobaEO.UmrPlatnost;
        }
        /// <summary>
        /// Same mapping as the previous overload. Here the AIFO map is also of the
        /// AiseoCtiPodleUdaju2 type, so the overload chosen depends on the compile-time type of the
        /// map passed in.
        /// </summary>
        private static void naplneniAtributuAiseoNetOsobaCtiAifo(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AiseoNetOsoba aiseoNETOsoba, Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.AiseoCtiAifo2DataResponseV01TypeOsoba osobaResponse, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            aiseoNETOsoba.AdresaPobytu = naplneniAdresy(osobaResponse.OsobaEO.AdresaPob);
            aiseoNETOsoba.DorucovaciAdresa = naplneniDorucovaciAdresy(osobaResponse.OsobaEO.DAdresa, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.MistoNarozeni = naplneniMistaNarozeni(osobaResponse.OsobaEO.MistoNarozeni);
            aiseoNETOsoba.MistoUmrti = naplneniMistaUmrti(osobaResponse.OsobaEO.MistoUmrti);

            if (osobaResponse.OsobaEO.Rodice != null)
            {
                aiseoNETOsoba.Matka = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Matka, mapaAifo, autorizacniToken, prihlasovaciToken);
                aiseoNETOsoba.Otec = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Otec, mapaAifo, autorizacniToken, prihlasovaciToken);
            }
            aiseoNETOsoba.Zpusobilost = naplneniZpusobilosti(osobaResponse.OsobaEO.Zpusobilost);
            aiseoNETOsoba.Deti = naplneniDeti(osobaResponse.OsobaEO, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.PartMan = naplneniPartMan(osobaResponse.OsobaEO.Partner, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.Opatrovnik = naplneniOpatrovnik(osobaResponse.OsobaEO.Opatrovnik);
            aiseoNETOsoba.PartManPuvodni = naplneniPartManPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.OsobaDatumy = naplneniOsobaDatumy(osobaResponse.OsobaEO.Datumy);
            aiseoNETOsoba.JmenoPuvodni = naplneniJmenoPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.PrijmeniPuvodni = naplneniPrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.RodnePrijmeniPuvodni = naplneniRodnePrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.Jmeno = osobaResponse.OsobaEO.Jmeno;
            aiseoNETOsoba.Prijmeni = osobaResponse.OsobaEO.Prijmeni;
            if (osobaResponse.OsobaEO.DatumNarozeniSpecified)
            {
                aiseoNETOsoba.DatumNarozeni = osobaResponse.OsobaEO.DatumNarozeni;
            }
            if (osobaResponse.OsobaEO.DatumUmrtiSpecified)
            {
                aiseoNETOsoba.DatumUmrti = osobaResponse.OsobaEO.DatumUmrti;
            }
            // The end and start residence dates are parsed separately with TryParse. Unparseable
            // strings leave the previous values in place.
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCRDo, out DateTime test))
                {
                    aiseoNETOsoba.PobytDo = test;
                }
            }
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCROd, out DateTime test))
                {
                    aiseoNETOsoba.PobytOd = test;
                }
            }
            aiseoNETOsoba.Pohlavi = osobaResponse.OsobaEO.Pohlavi;
            aiseoNETOsoba.ProhlUmr = osobaResponse.OsobaEO.ProhlUmr;
            aiseoNETOsoba.RodneCislo = osobaResponse.OsobaEO.RodneCislo;
            aiseoNETOsoba.RodnePrijmeni = osobaResponse.OsobaEO.RodnePrijmeni;
            aiseoNETOsoba.RodStavKod = osobaResponse.OsobaEO.RodStavKod;
            aiseoNETOsoba.RodStavPl = osobaResponse.OsobaEO.RodStavPl;
            aiseoNETOsoba.RodStavTxt = osobaResponse.OsobaEO.RodStavTxt;
            // StavOsobyDo is copied only when the response marks it as specified.
            if (osobaResponse.OsobaEO.StavOsobyDoSpecified)
            {
                aiseoNETOsoba.StavOsobyDo = osobaResponse.OsobaEO.StavOsobyDo;
            }
            aiseoNETOsoba.StObcanKod = osobaResponse.OsobaEO.StObcanKod;
            aiseoNETOsoba.StObcanKodCSU = osobaResponse.OsobaEO.StObcanKodCSU;
            aiseoNETOsoba.StObcanTxt = osobaResponse.OsobaEO.StObcanTxt;
            aiseoNETOsoba.TypPobytuKod = osobaResponse.OsobaEO.TypPobytuKod;
            aiseoNETOsoba.TypPobytuTxt = osobaResponse.OsobaEO.TypPobytuTxt;
            aiseoNETOsoba.UmrCJ = osobaResponse.OsobaEO.UmrCJ;
            aiseoNETOsoba.UmrDatNPM = osobaResponse.OsobaEO.UmrDatNPM;
            aiseoNETOsoba.UmrInterval = osobaResponse.OsobaEO.UmrInterval;
            aiseoNETOsoba.UmrPlatnost = osobaResponse.OsobaEO.UmrPlatnost;
        }
        /// <summary>
        /// Same mapping for the person type of the AiseoCtiAifo2 response, which is the overload
        /// that AiseoCtiAifo needs for its response types.
        /// </summary>
        private static void naplneniAtributuAiseoNetOsobaCtiAifo(MapaAifoType mapaAifo, AiseoNetOsoba aiseoNETOsoba, Syvafen.KZR.ISZR.AiseoCtiAifo2.AiseoCtiAifo2DataResponseV01TypeOsoba osobaResponse, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            aiseoNETOsoba.AdresaPobytu = naplneniAdresy(osobaResponse.OsobaEO.AdresaPob);
            aiseoNETOsoba.DorucovaciAdresa = naplneniDorucovaciAdresy(osobaResponse.OsobaEO.DAdresa, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.MistoNarozeni = naplneniMistaNarozeni(osobaResponse.OsobaEO.MistoNarozeni);
            aiseoNETOsoba.MistoUmrti = naplneniMistaUmrti(osobaResponse.OsobaEO.MistoUmrti);

            // Without a parents block, Matka and Otec are not touched.
            if (osobaResponse.OsobaEO.Rodice != null)
            {
                aiseoNETOsoba.Matka = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Matka, mapaAifo, autorizacniToken, prihlasovaciToken);
                aiseoNETOsoba.Otec = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Otec, mapaAifo, autorizacniToken, prihlasovaciToken);
            }
            aiseoNETOsoba.Zpusobilost = naplneniZpusobilosti(osobaResponse.OsobaEO.Zpusobilost);
            aiseoNETOsoba.Deti = naplneniDeti(osobaResponse.OsobaEO, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.PartMan = naplneniPartMan(osobaResponse.OsobaEO.Partner, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.Opatrovnik = naplneniOpatrovnik(osobaResponse.OsobaEO.Opatrovnik);
            aiseoNETOsoba.PartManPuvodni = naplneniPartManPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.OsobaDatumy = naplneniOsobaDatumy(osobaResponse.OsobaEO.Datumy);
            aiseoNETOsoba.JmenoPuvodni = naplneniJmenoPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.PrijmeniPuvodni = naplneniPrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.RodnePrijmeniPuvodni = naplneniRodnePrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.Jmeno = osobaResponse.OsobaEO.Jmeno;
            aiseoNETOsoba.Prijmeni = osobaResponse.OsobaEO.Prijmeni;
            if (osobaResponse.OsobaEO.DatumNarozeniSpecified)
            {
                aiseoNETOsoba.DatumNarozeni = osobaResponse.OsobaEO.DatumNarozeni;
            }
            if (osobaResponse.OsobaEO.DatumUmrtiSpecified)
            {
                aiseoNETOsoba.DatumUmrti = osobaResponse.OsobaEO.DatumUmrti;
            }
            // PobytDo is set only when the end-date string parses as a DateTime.
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCRDo, out DateTime test))
                {
                    aiseoNETOsoba.PobytDo = test;
                }
            }
            // PobytOd is parsed independently of PobytDo.
            if (osobaResponse.OsobaEO.AdresaDatumy != null)
            {
                if (DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCROd, out DateTime test))
                {
                    aiseoNETOsoba.PobytOd = test;
                }
            }
            aiseoNETOsoba.Pohlavi = osobaResponse.OsobaEO.Pohlavi;
            aiseoNETOsoba.ProhlUmr = osobaResponse.OsobaEO.ProhlUmr;
            aiseoNETOsoba.RodneCislo = osobaResponse.OsobaEO.RodneCislo;
            aiseoNETOsoba.RodnePrijmeni = osobaResponse.OsobaEO.RodnePrijmeni;
            aiseoNETOsoba.RodStavKod = osobaResponse.OsobaEO.RodStavKod;
            aiseoNETOsoba.RodStavPl = osobaResponse.OsobaEO.RodStavPl;
            aiseoNETOsoba.RodStavTxt = osobaResponse.OsobaEO.RodStavTxt;
            // StavOsobyDo is copied only when its Specified flag is set.
            if (osobaResponse.OsobaEO.StavOsobyDoSpecified)
            {
                aiseoNETOsoba.StavOsobyDo = osobaResponse.OsobaEO.StavOsobyDo;
            }
            aiseoNETOsoba.StObcanKod = osobaResponse.OsobaEO.StObcanKod;
            aiseoNETOsoba.StObcanKodCSU = osobaResponse.OsobaEO.StObcanKodCSU;
            aiseoNETOsoba.StObcanTxt = osobaResponse.OsobaEO.StObcanTxt;
            aiseoNETOsoba.TypPobytuKod = osobaResponse.OsobaEO.TypPobytuKod;
            aiseoNETOsoba.TypPobytuTxt = osobaResponse.OsobaEO.TypPobytuTxt;
            aiseoNETOsoba.UmrCJ = osobaResponse.OsobaEO.UmrCJ;
            aiseoNETOsoba.UmrDatNPM = osobaResponse.OsobaEO.UmrDatNPM;
            aiseoNETOsoba.UmrInterval = osobaResponse.OsobaEO.UmrInterval;
            aiseoNETOsoba.UmrPlatnost = osobaResponse.OsobaEO.UmrPlatnost;
        }
    }
}
