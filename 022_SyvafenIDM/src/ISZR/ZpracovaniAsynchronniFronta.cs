/*
 * Handles two ISZR asynchronous-queue calls. NactiObsahAsynchronniFronty sends a queue-listing
 * request, logs request and response, and stores each returned queue item as an AsynchronniFronta
 * row for the token's AIS. DejPolozkuAsynchronniFronty takes such a stored row and asks ISZR for
 * the response tied to its IszrZadostId and service code, returning it untyped. When the call
 * fails, both methods record the error against the request's AgendaZadostId and rethrow it as
 * EGONException wrapping the original exception and the service object. Only the listing call also
 * writes request and service to the file log.
 */
using Syvafen.IDM.Business;
using System;

namespace Syvafen.IDM.ISZR
{
    public static class ZpracovaniAsynchronniFronta
    {
        public static void NactiObsahAsynchronniFronty(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnosti)
        {
            AsyncVypisFronty.IszrAsyncVypisFrontyService ws = new AsyncVypisFronty.IszrAsyncVypisFrontyService();
            AsyncVypisFronty.IszrAsyncVypisFrontyResponseType response = null;
            AsyncVypisFronty.IszrAsyncVypisFrontyType request = new AsyncVypisFronty.IszrAsyncVypisFrontyType();

            request.Zadost = new AsyncVypisFronty.IszrAsyncVypisFrontyTypeZadost();
            // The listing filter is created but none of its properties are set here.
            request.Zadost.IszrAsyncVypisFrontyData = new AsyncVypisFronty.OmezeniVypisuType();


            // The cast throws InvalidCastException unless VytvorZadostInfoWS returns this
            // service's own header type for this ws.
            request.ZadostInfo = (AsyncVypisFronty.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgenda, kodCinnosti,
                    null, "Zpracování asynchronní fronty", "E99", false, ws);
            try
            {
                response = ws.IszrAsyncVypisFronty(request);
            }
            catch (Exception ex)
            {
                // UlozLog writes ws as its LastErrResponseString when it is an IIszrService,
                // otherwise as serialized XML.
                Common.UlozLog(new object[] { request, ws });
                // The error is tied to the AgendaZadostId created for this request; new Guid
                // throws FormatException if that text is not a GUID.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E99", ex, ws);
            }
            Common.UlozLog(new object[] { request, response });
            // The response is written to the file log before it is processed, so it is kept even
            // if storing the items fails.
            zpracujOdpovedNactiObsahAsynchronniFronty(prihlasovaciToken, response);
        }

        /// <summary>
        /// Zpracovat odpověď s obsahem asynchronní fronty.
        /// </summary>
        /// <param name="response">Odpověď od isvs.</param>
        private static void zpracujOdpovedNactiObsahAsynchronniFronty(PrihlasovaciToken prihlasovaciToken, AsyncVypisFronty.IszrAsyncVypisFrontyResponseType response)
        {
            //Pokud vrátí nějakou odpověď, tak ji zaevidujeme do logu.
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
            // An absent or empty list stores nothing, although the operational log above has
            // already been updated.
            if (response.IszrOdpoved != null && response.IszrOdpoved.IszrAsyncVypisFrontyDataResponse != null &&
                response.IszrOdpoved.IszrAsyncVypisFrontyDataResponse.PolozkyFronty != null)
            {
                var aisData = new Data.AisData();
                // The AIS id is looked up once, and every stored item is assigned to that AIS.
                int idAis = aisData.GetIdAisByCode(prihlasovaciToken.KodAis);

                foreach (var item in response.IszrOdpoved.IszrAsyncVypisFrontyDataResponse.PolozkyFronty)
                {
                    AsynchronniFronta fronta = new AsynchronniFronta();
                    fronta.IdAis = idAis;
                    fronta.Sluzba = item.KodAsyncSluzby;
                    fronta.CasVytvoreni = item.CasVytvoreni;
                    fronta.CasExpirace = item.CasExpirace;
                    
                    fronta.idTransakce = item.IdTransakce;
                    // Guid.Parse throws on a malformed IszrZadostId, which stops the loop; items
                    // saved before it stay saved.
                    fronta.UidZadostISZR = Guid.Parse(item.IszrZadostId);

                    try
                    {
                        fronta.Ulozit();
                    }
                    catch (Exception ex)
                    {
                        //Když tam už je UID, tak mu to říct a neřvat nadarmo.
                        if (!ex.ToString().Contains("ui_idm_asynchronni_fronta_uid"))
                        {
                            // A duplicate is recognised only by the unique-index name appearing in
                            // the exception text, so listing the same queue again skips rows
                            // already stored. Any other error propagates.
                            throw;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Dej položku z asynchronní fronty.
        /// </summary>
        /// <param name="prihlasovaciToken">Data potřebná k identifikaci a autentifikaci subjektu žádajícího o služby systému pro ISZR.</param>
        /// <param name="kodAgenda">Kód agendy.</param>
        /// <param name="kodCinnosti">Kód činnosti v agendě.</param>
        /// <param name="polozka">Položka asynchronní fronty.</param>
        /// <returns>Pokud nenastane chyba, tak vrací data, od ISZR dle dané služby.</returns>
        public static object DejPolozkuAsynchronniFronty(PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnosti, AsynchronniFronta polozka)
        {
            AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyService ws = new AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyService();
            AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyResponseType response;
            AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyType request = new AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyType();

            request.ZadostInfo = (AsyncOdpovedZFronty.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgenda, kodCinnosti,
                    null, "Zpracování asynchronní fronty", "E100", false, ws);

            request.KodAsyncSluzby = polozka.Sluzba;
            request.Zadost = new AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyTypeZadost();
            request.Zadost.IszrAsyncOdpovedZFrontyData = new AsyncOdpovedZFronty.IszrAsyncOdpovedZFrontyTypeZadostIszrAsyncOdpovedZFrontyData();
            // The stored ISZR request id picks which queued response ISZR returns.
            request.Zadost.IszrAsyncOdpovedZFrontyData.IszrZadostId = polozka.UidZadostISZR.ToString();

            try
            {
                response = ws.IszrAsyncOdpovedZFronty(request);
            }
            catch (Exception ex)
            {
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                // The same code string is passed here as to VytvorZadostInfoWS above.
                throw new Core.Exceptions.EGONException("E100", ex, ws);
            }
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, (AsyncOdpovedZFronty.OdpovedInfoType)response.OdpovedInfo, false);


            // Item is typed as object; the caller has to cast it according to the service in
            // polozka.Sluzba.
            return (response.IszrOdpoved.IszrAsyncOdpovedZFrontyDataResponse.Item);

        }
    }
}
