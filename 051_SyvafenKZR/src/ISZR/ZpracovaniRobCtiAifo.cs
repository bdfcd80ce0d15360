/*
 * Reads one person's record under code E03. The aifo is converted by the mapping helper into the
 * local value placed in the request data, and the mapping is also attached to the message. The
 * authorization list is taken from the caller's attribute mask. After that, the token's mask is
 * overwritten with a fixed value before the request info is built. The service call, its logging
 * and the EGONException wrapping follow the same pattern as the other senders. On success the
 * response info is added to the operational log.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RobCtiAifo;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRobCtiAifo
    {
        public static RobCtiAifoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (aifo == Guid.Empty)
                throw new ArgumentNullException("aifo");

            IszrRobCtiAifoService iszrWebService = new IszrRobCtiAifoService();

            RobCtiAifoResponseType response = null;

            RobCtiAifoType zprava = new RobCtiAifoType();

            zprava.Zadost = new RobCtiAifoTypeZadost();

            RobCtiAifo.MapaAifoType mapaAifo = null;

            zprava.Zadost.RobCtiAifoData = new RobCtiAifoDataType();

            zprava.Zadost.RobCtiAifoData.Aifo = new RobCtiAifo.LokalniAifoType();

            // PridejAifo's return value becomes the local identifier in the request, while the ref
            // parameter yields the map for the same aifo.
            zprava.Zadost.RobCtiAifoData.Aifo.Value = ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);

            zprava.MapaAifo = mapaAifo;

            zprava.AutorizaceInfo = new AutorizaceType();
            // Computed from the caller's mask before the overwrite below, so the message lists the
            // attributes the caller asked for.
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");

            // This changes the caller's token object, so the caller still sees the fixed value
            // after the method returns. The request-info builder on the next line receives the
            // token with this value.
            autorizacniToken.VycetAtributu = 417779;

            IDM.ISZR.ZadostInfoIszrType zadostInfo = (IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E03", false, iszrWebService);

            zprava.ZadostInfo = new RobCtiAifo.ZadostInfoIszrType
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
                response = iszrWebService.IszrRobCtiAifo(zprava);
            }
            catch (Exception ex)
            {
                Common.UlozLog(zprava, iszrWebService);

                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                // Failures are rethrown with the same code E03 that was used to build the request
                // info.
                throw new EGONException("E03", ex, iszrWebService);
            }

            Common.UlozLog(zprava, response);

            // Only runs when the call succeeded, so response is never null here.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Adds the response's OdpovedInfo to the operational log entry of the logged-in session.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RobCtiAifoResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }

    }

}
