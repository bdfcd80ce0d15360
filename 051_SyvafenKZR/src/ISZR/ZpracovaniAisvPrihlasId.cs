/*
 * Sends identification requests to the AisvPrihlasId service under request code "E315" for lists
 * of AIFO identifiers or IČO numbers, and returns the service responses. The public PosliZadost
 * overloads check both tokens with ZpracovaniCommon.OverTokeny and reject a null or empty list.
 * They then cut the input into batches of ApplicationConfig.AISVMax items and call a private
 * PosliZadostInternal once per batch, collecting the non-null responses in batch order. For AIFO,
 * each batch is sent repeatedly: AIFO the service reports as failing are dropped, and if none are
 * named the first one is dropped, until a request succeeds or nothing remains; the dropped AIFO
 * are returned through the out parameter. IČO batches are sent once, and a transport exception in
 * either path is logged and rethrown as EGONException.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.AisvPrihlasId;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography.X509Certificates;
namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída pro zpracování AISVPrihlasIdService
    /// </summary>
    public static class ZpracovaniAisvPrihlasId
    {
        /// <summary>
        /// Pošle AIFO do identitního prostoru a získá přislušné atributy
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="aifo">AIFO se kterým se ztotožňuje</param>
        /// <param name="vyrazeneAifoList">AIFO které nebylo možné ztotožnit</param>
        /// <returns></returns>
        public static AisvPrihlasIdResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken, Guid aifo, out Guid[] vyrazeneAifoList)
        {
            // Wraps the single AIFO in a one-element array, so it goes out as one batch.
            // FirstOrDefault yields null only if that batch produced no response.
            return PosliZadost(prihlasovaciToken, autorizacniToken, new Guid[] { aifo }, out vyrazeneAifoList).FirstOrDefault();
        }

        /// <summary>
        /// Pošle AIFO do identitního prostoru a získá přislušné atributy
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="aifoList">Seznam AIFO</param>
        /// <param name="vyrazeneAifoList">AIFO které nebylo možné ztotožnit</param>
        /// <returns></returns>
        public static AisvPrihlasIdResponseType[] PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            // Both tokens are checked for null before OverTokeny, so OverTokeny only ever receives
            // non-null tokens.
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException(nameof(autorizacniToken));
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // An empty array is rejected with the same ArgumentNullException as null, so the
            // batching loop below always has at least one item.
            if (aifoList == null || aifoList.Length == 0)
            {
                throw new ArgumentNullException(nameof(aifoList));
            }

            // A fresh configuration object is read on each call; AISVMax must be positive, or the
            // loop index below never advances.
            ApplicationConfig applicationConfig = new ApplicationConfig();

            List<Guid> vyrazeneAifoListInternal = new List<Guid>();

            //složíme dane vročí do dávek
            List<AisvPrihlasIdResponseType> responseList = new List<AisvPrihlasIdResponseType>();

            // Example: 250 AIFO with AISVMax 100 give batches starting at i = 0, 100 and 200, and
            // the last batch holds 50 items.
            for (int i = 0; i < aifoList.Length; i += applicationConfig.AISVMax)
            {
                //vezmeme jen daný batch
                Guid[] aifoListToSend = aifoList.Skip(i).Take(applicationConfig.AISVMax).ToArray();

                Guid[] vyrazeneAifoListInternalTemp;

                // Each batch gets its own retry cycle, so a failing AIFO only causes resends
                // within its own batch.
                AisvPrihlasIdResponseType response = PosliZadostInternal(prihlasovaciToken, autorizacniToken, aifoListToSend, out vyrazeneAifoListInternalTemp);

                if (vyrazeneAifoListInternalTemp != null)
                {
                    // Rejected AIFO from all batches are collected in batch order and within a
                    // batch in the order they were dropped.
                    vyrazeneAifoListInternal.AddRange(vyrazeneAifoListInternalTemp);
                }

                if (response != null)
                {
                    responseList.Add(response);
                }
            }

            // The out parameter is always assigned, as an empty array when nothing was rejected.
            vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();

            return responseList.ToArray();
        }

        /// <summary>
        /// Odesílá požadavek na server
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="aifoList">Seznam AIFO</param>
        /// <param name="vyrazeneAifoList">AIFO které nebylo možné ztotožnit</param>
        /// <returns></returns>
        private static AisvPrihlasIdResponseType PosliZadostInternal(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            // A working copy that shrinks as AIFO are dropped; each pass of the loop below sends
            // exactly the AIFO still in it.
            List<Guid> aifoListFiltered = aifoList.ToList();

            List<Guid> vyrazeneAifoListInternal = new List<Guid>();

            AisvPrihlasIdResponseType response = null;

            // Each pass builds and sends a complete new request, so the header, the AIFO map and
            // the request identifiers are all regenerated for every attempt.
            while (aifoListFiltered.Count > 0)
            {
                //pokud se jedná o chybu spojenou s konkrétnímy AIFO (ne s připojení...) tak proces opakujeme ale s změněnými parametry (najde špatné AIFO)
                IszrAisvPrihlasIdService iszrAisvPrihlasIdService = new IszrAisvPrihlasIdService();

                // Assigned only when the service call returns; the catch block always throws, so
                // it is definitely set afterwards.
                AisvPrihlasIdResponseType responseTemp;

                AisvPrihlasIdType requestData = new AisvPrihlasIdType();

                // The authorization block lists the token's attribute set for the Isns registry.
                requestData.AutorizaceInfo = new AisvPrihlasId.AutorizaceType
                {
                    SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.Isns, "")
                };

                // This request identifies people by AIFO, so the IČO list is sent empty.
                requestData.SeznamIco = new SeznamIcoTypeIco[0];

                // Passed by ref so that PridejAifo can create the map on the first call and extend
                // it on later ones.
                MapaAifoType mapaAifo = null;

                //uložíme si informace pro lepší označení vyrazených AIFO
                Dictionary<int, Guid> mapaAifoForErrorRecognition = new Dictionary<int, Guid>();

                foreach (Guid aifo in aifoListFiltered)
                {
                    //přidej do mapy AIFO
                    int lokalniAifo = ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);

                    // Maps each local number back to the caller's global AIFO, because the
                    // response reports failures by local number only. If two AIFO got the same
                    // local number, the later one would overwrite the earlier.
                    mapaAifoForErrorRecognition[lokalniAifo] = aifo;
                }

                // PridejAifo builds the general Syvafen.KZR.ISZR map type, and the service expects
                // its own generated type, so the map is copied field by field.
                requestData.MapaAifo = ConvertToAisvMapaAifoType(mapaAifo);

                requestData.Zadost = new AisvPrihlasIdTypeZadost();
                requestData.Zadost.AisvPrihlasIdData = new AisvPrihlasIdDataType();

                //dej vsechny AIFO
                IList<AisvPrihlasId.PaisIdType> aifoRequestData = new List<AisvPrihlasId.PaisIdType>();

                // Every map entry yields one PaisId carrying its local AIFO, so the request data
                // lists the same identifiers as the map, in the same order.
                foreach (AisvPrihlasId.PrevodAifoType item in requestData.MapaAifo.Items)
                {
                    AisvPrihlasId.PaisIdType aisPrzId = new AisvPrihlasId.PaisIdType
                    {
                        Item = item.LokalniAifo
                    };

                    aifoRequestData.Add(aisPrzId);
                }

                requestData.Zadost.AisvPrihlasIdData.PaisId = aifoRequestData.ToArray();

                // The request header is built by the shared helper for code "E315" with the
                // token's access reason. It is then copied at the next step because the helper's
                // type and the service's generated type are different classes with the same
                // fields.
                Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E315", false, iszrAisvPrihlasIdService);

                requestData.ZadostInfo = new Syvafen.KZR.ISZR.AisvPrihlasId.ZadostInfoIszrType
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

                try
                {
                    // The last received response is also kept in response, so it is still
                    // available after the loop ends.
                    responseTemp = iszrAisvPrihlasIdService.IszrAisvPrihlasId(requestData);

                    response = responseTemp;
                }
                catch (Exception ex)
                {
                    // On a transport or protocol failure, the request is logged and the error is
                    // attached to the operational log entry keyed by the request's AgendaZadostId.
                    // The parse fails if that value is not a Guid. There is no retry here: the
                    // exception ends the whole public call, and responses from earlier batches are
                    // discarded.
                    Common.UlozLog(requestData, iszrAisvPrihlasIdService);

                    LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(requestData.ZadostInfo.AgendaZadostId), ex.ToString());

                    throw new EGONException("E315", ex, iszrAisvPrihlasIdService);
                }

                // Every received response is logged together with its request, whatever its
                // status.
                Common.UlozLog(requestData, responseTemp);

                //zkontroluji jestli operace probehla v poradku OrgOdpoved je null pri chybach
                if (responseTemp.OdpovedInfo != null && responseTemp.OdpovedInfo.Status?.VysledekKod == AisvPrihlasId.VysledekKodType.OK)
                {
                    // An OK status ends the loop at once; AIFO dropped in earlier attempts are
                    // reported and this successful response is returned.
                    KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseTemp.OdpovedInfo);

                    vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();

                    return responseTemp;
                }

                //pokud me jenom varovani, tak aspon to zobrazim v provoznim
                if (responseTemp.OdpovedInfo != null && responseTemp.OdpovedInfo.Status?.VysledekKod == AisvPrihlasId.VysledekKodType.VAROVANI)
                {
                    // A warning is only recorded in the operational log; processing continues
                    // below as for any non-OK result, so a warning can still cause AIFO to be
                    // dropped.
                    KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseTemp.OdpovedInfo);
                }

                //získáme všechny neúspěšné AIFO
                var failedAifos = ExtractFailedAifosFromResponse(responseTemp, mapaAifoForErrorRecognition);

                // If the response names specific AIFO, all of them are dropped in one step and the
                // remaining AIFO are sent again on the next pass.
                if (failedAifos.Count > 0)
                {
                    //přidej neúspěšná AIFO do seznamu vyřazených
                    foreach (var failedAifo in failedAifos)
                    {
                        vyrazeneAifoListInternal.Add(failedAifo);
                        // List.Remove deletes only the first matching occurrence, so an AIFO that
                        // appears twice in the batch stays in the list once.
                        aifoListFiltered.Remove(failedAifo);
                    }
                }
                else
                {
                    //původní logika - pokud nejsou chybná konkrétní AIFO, tak to obecný logika 
                    if (aifoListFiltered.Count > 1)
                    {
                        //začneme to rozvrhovat
                        //vezmeme stále prví
                        Guid aifo = aifoListFiltered.First();

                        //vyřadíme vadné aifo a zredukuji seznam na neškodné 
                        vyrazeneAifoListInternal.Add(aifo);
                        // When no specific AIFO is named, the first remaining one is dropped and
                        // the rest are resent, so a batch of n AIFO can take up to n requests.
                        // Example: [A, B, C] fails with nothing named, so A is dropped and [B, C]
                        // is sent; if that succeeds, the rejected list is [A].
                        aifoListFiltered.RemoveAt(0);
                    }
                    //jiank tohle úplně nepotřebujeme -kónec rozdělováná protože nelze
                    else if (aifoListFiltered.Count == 1)
                    {
                        // With one AIFO left and no named failure, no further splitting is
                        // possible, so that AIFO is rejected and the failed response is returned.
                        vyrazeneAifoListInternal.Add(aifoListFiltered.First());
                        Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseTemp.OdpovedInfo);
                        vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
                        return responseTemp;
                    }
                    else
                    {
                        Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseTemp.OdpovedInfo);
                        vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();
                        return responseTemp;
                    }
                }

                // Reached after named failures were removed; if they were all the AIFO left, the
                // last failed response is returned together with every dropped AIFO.
                if (aifoListFiltered.Count == 0)
                {
                    Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, responseTemp.OdpovedInfo);

                    vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();

                    return responseTemp;
                }
            }

            // Final exit after the loop: reports the dropped AIFO and logs the last stored
            // response, if one was received.
            vyrazeneAifoList = vyrazeneAifoListInternal.ToArray();

            if (response != null)
            {
                Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
            }

            return response;
        }

        /// <summary>
        /// Pošle IČO do identitního prostoru a získá přislušné atributy
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="icoList">IČO se kterými se ztotožňuje</param>
        /// <returns></returns>
        public static AisvPrihlasIdResponseType[] PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int[] icoList)
        {
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException(nameof(autorizacniToken));
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (icoList == null || icoList.Length == 0)
            {
                throw new ArgumentNullException(nameof(icoList));
            }

            ApplicationConfig applicationConfig = new ApplicationConfig();

            //složíme dane vročí do dávek
            List<AisvPrihlasIdResponseType> responseList = new List<AisvPrihlasIdResponseType>();

            // The same batching as the AIFO overload, but there is no rejected list, because IČO
            // requests are never retried or split.
            for (int i = 0; i < icoList.Length; i += applicationConfig.AISVMax)
            {
                //vezmeme jen daný batch
                int[] icoListToSend = icoList.Skip(i).Take(applicationConfig.AISVMax).ToArray();

                AisvPrihlasIdResponseType response = PosliZadostInternal(prihlasovaciToken, autorizacniToken, icoListToSend);

                if (response != null)
                {
                    responseList.Add(response);
                }
            }

            return responseList.ToArray();
        }

        /// <summary>
        /// Odesílá požadavek na server
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="icoList">Seznam ICO</param>
        /// <returns></returns>
        private static AisvPrihlasIdResponseType PosliZadostInternal(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int[] icoList)
        {
            // IČO path: a single request per batch, with no elimination loop, so any non-OK status
            // is returned to the caller as it is.
            IszrAisvPrihlasIdService iszrAisvPrihlasIdService = new IszrAisvPrihlasIdService();

            AisvPrihlasIdResponseType response;

            AisvPrihlasIdType requestData = new AisvPrihlasIdType();

            requestData.AutorizaceInfo = new AisvPrihlasId.AutorizaceType
            {
                SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.Isns, "")
            };

            // The IČO numbers travel in SeznamIco, in input order, while PaisId below is sent
            // empty.
            requestData.SeznamIco = ConvertToSeznamIcoType(icoList);

            requestData.Zadost = new AisvPrihlasIdTypeZadost();
            requestData.Zadost.AisvPrihlasIdData = new AisvPrihlasIdDataType();

            requestData.Zadost.AisvPrihlasIdData.PaisId = new AisvPrihlasId.PaisIdType[0];

            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E315", false, iszrAisvPrihlasIdService);

            requestData.ZadostInfo = new Syvafen.KZR.ISZR.AisvPrihlasId.ZadostInfoIszrType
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

            try
            {
                response = iszrAisvPrihlasIdService.IszrAisvPrihlasId(requestData);
            }
            catch (Exception ex)
            {
                Common.UlozLog(requestData, iszrAisvPrihlasIdService);

                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(requestData.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E315", ex, iszrAisvPrihlasIdService);
            }

            Common.UlozLog(requestData, response);

            // The operational log is completed for every response regardless of its status.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }

        /// <summary>
        /// Metoda pro převod obecných typů na AISV typy
        /// </summary>
        private static AisvPrihlasId.MapaAifoType ConvertToAisvMapaAifoType(Syvafen.KZR.ISZR.MapaAifoType obecnaMapaAifo)
        {
            // A null map, meaning PridejAifo was never called, converts to null.
            if (obecnaMapaAifo == null)
            {
                return null;
            }

            var aisvMapaAifo = new AisvPrihlasId.MapaAifoType
            {
                lokalniAifoOd = obecnaMapaAifo.lokalniAifoOd,
                lokalniAifoOdSpecified = obecnaMapaAifo.lokalniAifoOdSpecified,
                nacistData = obecnaMapaAifo.nacistData,
                nacistDataSpecified = obecnaMapaAifo.nacistDataSpecified
            };

            if (obecnaMapaAifo.Items != null)
            {
                // The items are copied index for index, so the order of the converted map matches
                // the order of the source map.
                aisvMapaAifo.Items = new AisvPrihlasId.PrevodAifoType[obecnaMapaAifo.Items.Length];

                for (int i = 0; i < obecnaMapaAifo.Items.Length; i++)
                {
                    var obecnyPrevodAifo = obecnaMapaAifo.Items[i];
                    var aisvPrevodAifo = new AisvPrihlasId.PrevodAifoType
                    {
                        agenda = obecnyPrevodAifo.agenda,
                        ais = obecnyPrevodAifo.ais,
                        GlobalniAifo = obecnyPrevodAifo.GlobalniAifo
                    };

                    // Bezpečná konverze LokalniAifo - převádíme obecný LokalniAifoType na AISV LokalniAifoType
                    if (obecnyPrevodAifo.LokalniAifo != null)
                    {
                        // Only the number is copied into the service's own local-AIFO type. An
                        // entry without LokalniAifo stays null in the output.
                        aisvPrevodAifo.LokalniAifo = new AisvPrihlasId.LokalniAifoType
                        {
                            Value = obecnyPrevodAifo.LokalniAifo.Value
                        };
                    }

                    aisvMapaAifo.Items[i] = aisvPrevodAifo;
                }
            }

            return aisvMapaAifo;
        }

        /// <summary>
        /// Metoda pro převod IČO na AISV SeznamIcoTypeIco array
        /// </summary>
        private static SeznamIcoTypeIco[] ConvertToSeznamIcoType(int[] icoList)
        {
            // A null list converts to null rather than to an empty array.
            if (icoList == null)
            {
                return null;
            }

            // One SeznamIcoTypeIco per input number, at the same index.
            SeznamIcoTypeIco[] seznamIco = new SeznamIcoTypeIco[icoList.Length];
            for (int i = 0; i < icoList.Length; i++)
            {
                seznamIco[i] = new SeznamIcoTypeIco
                {
                    Value = icoList[i]
                };
            }

            return seznamIco;
        }

        /// <summary>
        /// Extrahuje neúspěšná AIFO z odpovědi
        /// </summary>
        private static List<Guid> ExtractFailedAifosFromResponse(AisvPrihlasIdResponseType response, Dictionary<int, Guid> aifoMapping)
        {
            // The list stays empty when the response has no OrgOdpoved branch down to
            // OrgAifoStatus; an empty result sends the caller into the drop-first fallback.
            var failedAifos = new List<Guid>();

            //získej AIFO ze statusů které selhaly
            if (response?.OrgOdpoved?.OrgCtiAifoDataResponse?.OrgStatus?.OrgAifoStatus != null)
            {
                //pokud je to pole, tak projdi všechny položky
                if (response.OrgOdpoved.OrgCtiAifoDataResponse.OrgStatus.OrgAifoStatus.GetType().IsArray)
                {
                    // Every status entry whose local number is in the mapping is counted, without
                    // looking at the entry's own result. Entries without LokalniAifo or with an
                    // unknown number are skipped.
                    foreach (AisvPrihlasId.OrgAifoStatusType status in response.OrgOdpoved.OrgCtiAifoDataResponse.OrgStatus.OrgAifoStatus)
                    {
                        if (status.LokalniAifo != null && aifoMapping.ContainsKey(status.LokalniAifo.Value))
                        {
                            failedAifos.Add(aifoMapping[status.LokalniAifo.Value]);
                        }
                    }
                }
                else
                {
                    //pokud je to jediný objekt
                    var status = response.OrgOdpoved.OrgCtiAifoDataResponse.OrgStatus.OrgAifoStatus.FirstOrDefault();
                    // When the status collection is not an array, only its first element is
                    // examined; an empty collection yields no failed AIFO.
                    if (status == null)
                    {
                        return failedAifos;
                    }
                    // The same rule as for arrays applies: the local number must be present and
                    // known in the mapping to be translated back to a global AIFO.
                    if (status.LokalniAifo != null && aifoMapping.ContainsKey(status.LokalniAifo.Value))
                    {
                        failedAifos.Add(aifoMapping[status.LokalniAifo.Value]);
                    }
                }
            }

            // The global AIFO are returned in the order their statuses appear in the response.
            return failedAifos;
        }
    }
}
