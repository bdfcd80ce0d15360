using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.AisvOdhlasId;
using static Syvafen.IDM.Business.Spol;

using System;
using System.Linq;
using System.Collections.Generic;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující zpracování zadosti AISV E316 - Odhlášení příjemce (pouze pro OVCR ROB nevyužíváme).
    /// Služba umožňuje volajícímu systému odhlásit evidovanou entitu jako příjemce zpráv AISV pro svoji agendu.
    /// </summary>
    public static class ZpracovaniAisvOdhlasId
    {
        /// <summary>
        /// Vytvoří request na odhlášení adresy konkrétní agendy AISV.
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený, platný, z aplikace systému</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="aifo">Aifo příjemce, které se odhlašuje</param>
        /// <param name="vyrazeneAifoList">Vrací se AIFO ústředních řídících orgánů, které byly vyřazeny jako neplatné</param>
        /// <remarks>Např. Výsledkem je pak: Ten samý AIFO bude odhlášen a vy už nebude přijímat zprávy z Přístupového bodu E317.</remarks>
        /// <returns></returns>
        public static AisvOdhlasIdResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo, out Guid[] vyrazeneAifoList)
        {
            // Volání výchozí metody pro odhlášení AIFO
            return PosliZadost(prihlasovaciToken, autorizacniToken, new[] { aifo }, out vyrazeneAifoList).FirstOrDefault();
        }

        /// <summary>
        /// Vytvoří request na odhlášení adres konkrétních agend konkrétních OVM AISV. Formát procházené agendy OVM je následující: RRRRR.rr.
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený, platný, z aplikace systému</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="aifoList">Pole AIFO OVM, které se odhlašují</param>
        /// <param name="vyrazeneAifoList">Vrací se AIFO ústředních řídících orgánů, které byly vyřazeny jako neplatné</param>
        /// <remarks>Např. Výsledkem je pak: Rozsah OVM bude odhlášen a vy už nebude přijímat zprávy z Přístupového bodu E317.</remarks>
        /// <returns></returns>
        public static AisvOdhlasIdResponseType[] PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            // Both tokens are checked before OverTokeny, the same as in the other public
            // overloads.
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // Ověření tokenů
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // An empty array is also reported as ArgumentNullException, so callers cannot tell it
            // apart from null.
            if (aifoList == null || aifoList.Length == 0) { throw new ArgumentNullException("aifoList"); }

            // věřejná metoda, která rozdělí požadavky do několika dávek, co je už potřeba
            ApplicationConfig conf = new ApplicationConfig();
            List<Guid> vyrazeneAifoListInternal = new List<Guid>();
            List<AisvOdhlasIdResponseType> listResponses = new List<AisvOdhlasIdResponseType>();

            // Batches of conf.AISVMax. Example: 250 AIFOs with AISVMax 100 give offsets 0, 100 and
            // 200, so batches of 100, 100 and 50. AISVMax must be positive, because with zero the
            // index never advances.
            for (int aifoIndex = 0; aifoIndex < aifoList.Length; aifoIndex += conf.AISVMax)
            {
                // dílčí reqest
                Guid[] aifoListInternal = aifoList.Skip(aifoIndex).Take(conf.AISVMax).ToArray();
                Guid[] vyrazeneAifoListInternalTemp;

                // Each batch is a separate service call. An exception in a later batch propagates,
                // the earlier batches stay sent, and their collected responses and rejected lists
                // are not returned.
                AisvOdhlasIdResponseType response = PosliZadostInternal(prihlasovaciToken, autorizacniToken, aifoListInternal, out vyrazeneAifoListInternalTemp);

                // Rejected AIFOs from all batches are collected in batch order.
                if (vyrazeneAifoListInternalTemp != null)
                {
                    vyrazeneAifoListInternal.AddRange(vyrazeneAifoListInternalTemp);
                }

                // A null batch response is left out, so the returned array can be shorter than the
                // number of batches.
                if (response != null)
                {
                    listResponses.Add(response);
                }
            }
            vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
            return listResponses.ToArray();
        }

        /// <summary>
        /// Vytvoří request na odhlášení AIFO příjemce Orgánu veřejné správy.
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený, platný, z aplikace systému</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="icoList">Pole IČO OVM, které se odhlašují</param>
        /// <remarks>Např. Výsledkem je pak: Ten samý OVM bude odhlášen a vy už nebude přijímat zprávy z Přístupového bodu E317.</remarks>
        /// <returns></returns>
        public static AisvOdhlasIdResponseType[] PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int[] icoList)
        {
            // This overload checks its arguments in the same order as the AIFO overload.
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // Ověření tokenů
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (icoList == null || icoList.Length == 0) { throw new ArgumentNullException("icoList"); }

            // věřejná metoda, která rozdělí požadavky do několika dávek, co je už potřeba
            ApplicationConfig conf = new ApplicationConfig();
            List<AisvOdhlasIdResponseType> listResponses = new List<AisvOdhlasIdResponseType>();

            // Same batching as for AIFOs; AISVMax must be positive here as well.
            for (int icoIndex = 0; icoIndex < icoList.Length; icoIndex += conf.AISVMax)
            {
                int[] icoListInternal = icoList.Skip(icoIndex).Take(conf.AISVMax).ToArray();
                AisvOdhlasIdResponseType response = PosliZadostInternal(prihlasovaciToken, autorizacniToken, icoListInternal);

                if (response != null)
                {
                    listResponses.Add(response);
                }
            }

            return listResponses.ToArray();
        }

        /// <summary>
        /// Interní privátní metoda pro vytvoření požadavku AISV E316 s AIFO
        /// </summary>
        private static AisvOdhlasIdResponseType PosliZadostInternal(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            // Working copy of the input. Rejected entries are removed from it between retries, and
            // the input array is left unchanged.
            var aifoListLeft = aifoList.ToList();
            var vyrazeneAifoListInternal = new List<Guid>();
            AisvOdhlasIdResponseType responseOut = null;

            while (aifoListLeft.Count > 0)
            {
                // A new service instance and a new request header are created on every retry, so
                // each attempt gets its own request identifiers.
                IszrAisvOdhlasIdService iszr = new IszrAisvOdhlasIdService();
                AisvOdhlasIdResponseType response;

                AisvOdhlasIdType request = new AisvOdhlasIdType();

                #region universalni hlavicky IszrType
                // obecne informace pro agendove systemy (ve webove sluzbe je odkaz na wiki, jak s nimi pracovat v ramci service orientation)
                request.AutorizaceInfo = new AutorizaceType();
                // No schema version is passed here, unlike the E317 call.
                request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");

                // mapa AIFO
                request.SeznamIco = new SeznamIcoTypeIco[] { };

                MapaAifoType mapaAifoTemp = null;
                Dictionary<int, Guid> mapaAifoDict = new Dictionary<int, Guid>();

                // zjistime AIFO pro jednotlive instituce
                foreach (Guid aifoCurrent in aifoListLeft)
                {
                    // mapaAifoTemp is built up through ref across the loop. The dictionary key is
                    // the returned local AIFO, so two inputs with the same local AIFO leave only
                    // the last one mapped.
                    int aifo = ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifoTemp, aifoCurrent);
                    mapaAifoDict[aifo] = aifoCurrent;
                }

                // The general map type is converted because the E316 proxy defines its own
                // MapaAifoType.
                request.MapaAifo = ConvertToAisvMapaAifoType(mapaAifoTemp);
                #endregion
                
                #region request
                request.Zadost = new AisvOdhlasIdTypeZadost();
                request.Zadost.AisvOdhlasIdData = new AisvOdhlasIdDataType();

                var paisList = new List<PaisIdType>();

                // PaisId follows the order of the map items, not the order of aifoListLeft.
                foreach (var mapaAifoItemLokalniAifo in request.MapaAifo.Items)
                {
                    PaisIdType pais = new PaisIdType();
                    pais.Item = mapaAifoItemLokalniAifo.LokalniAifo;
                    paisList.Add(pais);
                }

                request.Zadost.AisvOdhlasIdData.PaisId = paisList.ToArray();
                #endregion

                #region zadostInfo
                var zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E316", false, iszr);
                //gettea a settea v typu bohuzel chybi....obejdu to... *.xsd to podporovat....
                request.ZadostInfo = new ZadostInfoIszrType()
                {
                    Agenda = zadostInfoTemp.Agenda,
                    AgendaZadostId = zadostInfoTemp.AgendaZadostId,
                    AgendovaRole = zadostInfoTemp.AgendovaRole,
                    AisSpecified = zadostInfoTemp.AisSpecified,
                    Ais = zadostInfoTemp.Ais,
                    CasZadosti = zadostInfoTemp.CasZadosti,
                    DuvodUcel = zadostInfoTemp.DuvodUcel,
                    IszrZadostId = zadostInfoTemp.IszrZadostId,
                    Ovm = zadostInfoTemp.Ovm,
                    PredchoziZadostId = zadostInfoTemp.PredchoziZadostId,
                    PrioritaAis = zadostInfoTemp.PrioritaAis,
                    PrioritaAisSpecified = zadostInfoTemp.PrioritaAisSpecified,
                    Subjekt = zadostInfoTemp.Subjekt,
                    Uzivatel = zadostInfoTemp.Uzivatel
                };
                #endregion

                try
                {
                    // responseOut always holds the last reply received, for the exit after the
                    // loop.
                    responseOut = response = iszr.IszrAisvOdhlasId(request);
                }
                catch (Exception e)
                {
                    Syvafen.IDM.ISZR.Common.UlozLog(request, iszr);
                    Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), e.ToString());
                    throw new EGONException("E316", e, iszr);
                }


                // logovani a naplneni logu
                Syvafen.IDM.ISZR.Common.UlozLog(request, response);

                // pokud neni waning, tak ukoncujeme iteraci navenek
                if (response.OdpovedInfo?.Status?.VysledekKod == VysledekKodType.OK)
                {
                    // With status OK, the entries already set aside from earlier attempts are
                    // returned along with this reply.
                    KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
                    vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
                    return response;
                }
                // jinak vyradime AIFO z dalsiho requestu
                else
                {
                    // A warning is logged right away. For other non-OK statuses the log is written
                    // only at one of the exits below.
                    if (response.OdpovedInfo?.Status?.VysledekKod == VysledekKodType.VAROVANI)
                    {
                        KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
                    }

                    // Extrahujeme AIFO, která selhala
                    var failedAifos = ExtractFailedAifosFromResponse(response, mapaAifoDict);

                    // Matched entries are set aside and the loop retries with the rest.
                    if (failedAifos.Count > 0)
                    {
                        // Našli jsme konkrétní chybné AIFO - přidej je na vyřazený seznam
                        foreach (var failedAifo in failedAifos)
                        {
                            vyrazeneAifoListInternal.Add(failedAifo);
                            // Remove deletes only the first occurrence of a duplicate Guid.
                            aifoListLeft.Remove(failedAifo);
                        }
                    }
                    else if (aifoListLeft.Count > 1)
                    {
                        // heuristika: vyradime prvni AIFO v poradi a pokracujeme se zbytkem
                        Guid vyrazenyAifo = aifoListLeft.First();
                        // Example: after [a, b, c] is rejected, a is set aside and [b, c] is sent
                        // again. A batch of n entries can therefore take up to n calls.
                        vyrazeneAifoListInternal.Add(vyrazenyAifo);
                        aifoListLeft.RemoveAt(0);
                    }
                    else
                    {
                        // Zbývá pouze jedno AIFO - zalogujeme jeho chybu a vrátíme výsledek
                        if (aifoListLeft.Count == 1)
                        {
                            // The last remaining entry is set aside and the failed reply is
                            // returned, not null.
                            vyrazeneAifoListInternal.Add(aifoListLeft.First());
                        }
                        
                        // The failed reply is logged once here, at the final exit.
                        KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
                        vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
                        return response;
                    }

                    // pokud by jiz bylo prazdne, koncime
                    if (aifoListLeft.Count == 0)
                    {
                        // The list can become empty only after the matched entries are removed
                        // above.
                        KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
                        vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
                        return response;
                    }
                }
            }

            // This is reached only when the loop does not run, which the public overload prevents
            // by rejecting empty input. responseOut is then null.
            vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
            if (responseOut != null)
            {
                KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseOut.OdpovedInfo);
            }
            return responseOut;
        }


        /// <summary>
        /// Interní privátní metoda pro vytvoření požadavku AISV E316 s IČO
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený, platný, z aplikace systému</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="icoList">Pole IČO OVM, které se odhlašují</param>
        /// <returns></returns>
        private static AisvOdhlasIdResponseType PosliZadostInternal(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int[] icoList)
        {
            // The IČO variant makes a single call, with no retry and no list of rejected entries.
            IszrAisvOdhlasIdService iszr = new IszrAisvOdhlasIdService();
            AisvOdhlasIdResponseType response;

            AisvOdhlasIdType request = new AisvOdhlasIdType();

            #region universalni hlavicky IszrType
            // obecne informace pro agendove systemy (ve webove sluzbe je odkaz na wiki, jak s nimi pracovat v ramci service orientation)
            request.AutorizaceInfo = new AutorizaceType();
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");

            // seznam IČO
            request.SeznamIco = ConvertToSeznamIcoType(icoList);
            #endregion

            #region request
            request.Zadost = new AisvOdhlasIdTypeZadost();
            request.Zadost.AisvOdhlasIdData = new AisvOdhlasIdDataType();
            // An empty PaisId is sent, because the entities are identified by SeznamIco.
            request.Zadost.AisvOdhlasIdData.PaisId = new PaisIdType[] { };
            #endregion

            #region zadostInfo
            var zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E316", false, iszr);
            //gettea a settea v typu bohuzel chybi....obejdu to... *.xsd to podporovat....
            request.ZadostInfo = new ZadostInfoIszrType()
            {
                Agenda = zadostInfoTemp.Agenda,
                AgendaZadostId = zadostInfoTemp.AgendaZadostId,
                AgendovaRole = zadostInfoTemp.AgendovaRole,
                AisSpecified = zadostInfoTemp.AisSpecified,
                Ais = zadostInfoTemp.Ais,
                CasZadosti = zadostInfoTemp.CasZadosti,
                DuvodUcel = zadostInfoTemp.DuvodUcel,
                IszrZadostId = zadostInfoTemp.IszrZadostId,
                Ovm = zadostInfoTemp.Ovm,
                PredchoziZadostId = zadostInfoTemp.PredchoziZadostId,
                PrioritaAis = zadostInfoTemp.PrioritaAis,
                PrioritaAisSpecified = zadostInfoTemp.PrioritaAisSpecified,
                Subjekt = zadostInfoTemp.Subjekt,
                Uzivatel = zadostInfoTemp.Uzivatel
            };
            #endregion

            try
            {
                response = iszr.IszrAisvOdhlasId(request);
            }
            catch (Exception e)
            {
                Syvafen.IDM.ISZR.Common.UlozLog(request, iszr);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), e.ToString());
                throw new EGONException("E316", e, iszr);
            }


            // logovani a naplneni logu
            Syvafen.IDM.ISZR.Common.UlozLog(request, response);
            // The log is written for every returned reply, whatever its status.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }

        /// <summary>
        /// Konvertuje obecnou MapaAifoType na AisvOdhlasId.MapaAifoType
        /// </summary>
        private static AisvOdhlasId.MapaAifoType ConvertToAisvMapaAifoType(MapaAifoType obecnaMapaAifo)
        {
            // A null map stays null and is not replaced by an empty map.
            if (obecnaMapaAifo == null) return null;

            var aisvMapaAifo = new AisvOdhlasId.MapaAifoType();
            aisvMapaAifo.lokalniAifoOd = obecnaMapaAifo.lokalniAifoOd;
            aisvMapaAifo.lokalniAifoOdSpecified = obecnaMapaAifo.lokalniAifoOdSpecified;
            aisvMapaAifo.nacistData = obecnaMapaAifo.nacistData;
            aisvMapaAifo.nacistDataSpecified = obecnaMapaAifo.nacistDataSpecified;

            if (obecnaMapaAifo.Items != null)
            {
                aisvMapaAifo.Items = new AisvOdhlasId.PrevodAifoType[obecnaMapaAifo.Items.Length];
                for (int i = 0; i < obecnaMapaAifo.Items.Length; i++)
                {
                    var obecnaItem = obecnaMapaAifo.Items[i];
                    var aisvItem = new AisvOdhlasId.PrevodAifoType();
                    aisvItem.agenda = obecnaItem.agenda;
                    aisvItem.ais = obecnaItem.ais;
                    aisvItem.GlobalniAifo = obecnaItem.GlobalniAifo;

                    // Without a source LokalniAifo the target stays null, and then PaisId gets a
                    // null item.
                    if (obecnaItem.LokalniAifo != null)
                    {
                        aisvItem.LokalniAifo = new AisvOdhlasId.LokalniAifoType();
                        aisvItem.LokalniAifo.Value = obecnaItem.LokalniAifo.Value;
                    }

                    aisvMapaAifo.Items[i] = aisvItem;
                }
            }

            return aisvMapaAifo;
        }

        /// <summary>
        /// Konvertuje pole int na AisvOdhlasId.SeznamIcoTypeIco[]
        /// </summary>
        private static SeznamIcoTypeIco[] ConvertToSeznamIcoType(int[] icoList)
        {
            // A null input gives null, so SeznamIco is then not serialized.
            if (icoList == null) return null;

            var seznamIco = new SeznamIcoTypeIco[icoList.Length];
            for (int i = 0; i < icoList.Length; i++)
            {
                seznamIco[i] = new SeznamIcoTypeIco();
                // Example: {12345678} gives one SeznamIcoTypeIco with Value 12345678.
                seznamIco[i].Value = icoList[i];
            }

            return seznamIco;
        }

        /// <summary>
        /// Vrací AIFO, která selhala podle odpovědi.
        /// Odpověď neurčuje konkrétní chybná AIFO, proto se vrací prázdný seznam.
        /// </summary>
        /// <param name="response">Odpověď z AISV E316</param>
        /// <param name="aifoMapping">Mapování lokálních AIFO na globální AIFO</param>
        /// <returns>Seznam globálních AIFO, která selhala</returns>
        private static List<Guid> ExtractFailedAifosFromResponse(AisvOdhlasIdResponseType response, Dictionary<int, Guid> aifoMapping)
        {
            // The returned list is always empty, so the caller always takes the drop-first or
            // last-entry branch.
            var failedAifos = new List<Guid>();

            return failedAifos;
        }
    }
}
