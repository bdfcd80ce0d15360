/*
 * Sends one AIFO to the registry service to store a map for it, addressed to a single recipient
 * system and agenda, and returns the service's answer. PosliZadost checks the tokens and the aifo,
 * builds the recipient list and the retention period, and lets ZpracovaniCommon.PridejAifo fill
 * the map. It then copies the header from Spol.VytvorZadostInfoWS into the proxy's header type and
 * calls the service. On failure it logs the request and rethrows the exception wrapped with code
 * E175.
 */
using System;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.IszrUlozMapaAifo;
using Common = Syvafen.IDM.ISZR.Common;

namespace Syvafen.KZR.ISZR
{
     public static class ZpracovaniUlozMapaAifo
    {
         /// <summary>
         /// Uložení mapy pro jednotlivé aifo
         /// </summary>
        public static IszrUlozMapaAifoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo, int aisCil = 0, string agendaCil = "")
        {
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // zkontroluj, že autorizační token je přiřazen k přihlašovacímu tokenu
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // The empty Guid is rejected after the token check but before any request object is
            // built.
            if (aifo == Guid.Empty) { throw new ArgumentNullException("aifo"); }

            IszrUlozMapaAifoService mapaAifoService = new IszrUlozMapaAifoService();
            IszrUlozMapaAifoResponseType response = null;

            var request = new IszrUlozMapaAifoType();
            request.Zadost = new IszrUlozMapaAifoTypeZadost();

            IszrUlozMapaAifo.MapaAifoType mapaAifo = null;

            //Sekce parametrů získaných na základě vstupu WS operace
            request.Zadost.IszrUlozMapaAifoData = new IszrUlozMapaAifoDataType();

            PrijemceType prijemce = new PrijemceType();
            // A zero aisCil selects the fixed recipient 7209: aisCil 0 gives Ais 7209, while
            // aisCil 42 gives 42.
            if (aisCil == 0)
                prijemce.Ais = 7209;
            else
                prijemce.Ais = aisCil;

            // Only the exact empty string selects A483; a null agendaCil is passed on as null.
            if (agendaCil == "")
                prijemce.Agenda = "A483";
            else
                prijemce.Agenda = agendaCil;

            // Following the serializer's Specified pattern, Ais is written to the message only
            // when this flag is true.
            prijemce.AisSpecified = true;
            // The recipient list always holds exactly this one recipient.
            request.Zadost.IszrUlozMapaAifoData.SeznamPrijemcu = new PrijemceType[1];
            request.Zadost.IszrUlozMapaAifoData.SeznamPrijemcu.SetValue(prijemce, 0);
            // The retention period is a string field and is always set to 30.
            request.Zadost.IszrUlozMapaAifoData.DobaUlozeniDnu = "30";

            // mapaAifo starts as null and is filled through the ref parameter, so it can be
            // assigned to request.MapaAifo only after this call.
            ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);
            request.MapaAifo = mapaAifo;

            //Získání a zpracování ZadostInfo
            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E175", false, mapaAifoService);

            request.ZadostInfo = new IszrUlozMapaAifo.ZadostInfoIszrType()
            {
                Agenda = zadostInfo.Agenda,
                AgendaZadostId = zadostInfo.AgendaZadostId,
                AgendovaRole = zadostInfo.AgendovaRole,
                AisSpecified = zadostInfo.AisSpecified,
                Ais = zadostInfo.Ais,
                CasZadosti = zadostInfo.CasZadosti,
                DuvodUcel = zadostInfo.DuvodUcel,
                IszrZadostId = zadostInfo.IszrZadostId,
                Ovm = zadostInfo.Ovm,
                PredchoziZadostId = zadostInfo.PredchoziZadostId,
                PrioritaAis = zadostInfo.PrioritaAis,
                PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified,
                Subjekt = zadostInfo.Subjekt,
                Uzivatel = zadostInfo.Uzivatel,
            };

            try
            {
                response = mapaAifoService.IszrUlozMapaAifo(request);
            }
            catch (Exception ex)
            {
                // No response exists here, so the request is logged with the service object, and
                // the error is attached to the log entry addressed by AgendaZadostId parsed as a
                // Guid.
                Common.UlozLog(request, mapaAifoService);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E175", ex, mapaAifoService);
            }

            Common.UlozLog(request, response);
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, IszrUlozMapaAifoResponseType response)
        {
        }
    }
}
