/*
 * Sends a single-identifier request to the web service under code E46, after checking both tokens
 * and rejecting Guid.Empty. It maps the aifo into a MapaAifo element and copies generic request
 * info into the service's own ZadostInfo type. It then calls the service and logs the request with
 * the response. On failure it logs the request and the error, then rethrows as EGONException.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.OrgOdhlasAifo;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniOrgOdhlasAifo
    {
        public static OrgOdhlasAifoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            // Runs only after both null checks, so the shared token check never receives null.
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // Guid.Empty is rejected the same way as a missing argument.
            if (aifo == Guid.Empty)
                throw new ArgumentNullException("aifo");

            IszrOrgOdhlasAifoService iszrWebService = new IszrOrgOdhlasAifoService();

            OrgOdhlasAifoResponseType response;

            OrgOdhlasAifoType zprava = new OrgOdhlasAifoType();

            OrgOdhlasAifo.MapaAifoType mapaAifo = null;

            // mapaAifo starts as null and is passed by ref, and whatever the helper leaves in the
            // variable is attached to the message.
            ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);

            zprava.MapaAifo  = mapaAifo;

            // The shared builder returns a general-purpose object. It is cast to the IDM type and
            // copied field by field because the service namespace declares its own, distinct
            // ZadostInfoIszrType.
            IDM.ISZR.ZadostInfoIszrType zadostInfo = (IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E46", false, iszrWebService);

            zprava.ZadostInfo = new OrgOdhlasAifo.ZadostInfoIszrType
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
                Uzivatel = zadostInfo.Uzivatel
            };

            try
            {
                response = iszrWebService.IszrOrgOdhlasAifo(zprava);
            }
            catch (Exception ex)
            {
                Common.UlozLog(zprava,iszrWebService);

                // The request id is parsed back into a Guid to find the operational log entry that
                // the error is appended to.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                // The same code E46 used to build the request info tags the rethrown exception,
                // with the original as the inner exception.
                throw new EGONException("E46", ex, iszrWebService);
            } 

            Common.UlozLog(zprava,response);

            // Runs only on success, adding the response's OdpovedInfo to the existing operational
            // log entry.
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            return response;
        }

    }

}
