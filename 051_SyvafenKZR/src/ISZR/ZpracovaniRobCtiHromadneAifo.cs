/*
 * Reads records for several identifiers in one call under code E08. Every Guid in the list is
 * added to one shared MapaAifo before the service object is created. The token's attribute mask is
 * set to a fixed value before the authorization list is derived from it, so the caller's mask does
 * not affect the request. The request reason is a fixed text rather than the token's
 * DuvodUcelPristupu. Failure and success handling match the single-record sender.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RobCtiHromadneAifo;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRobCtiHromadneAifo
    {
        public static RobCtiHromadneAifoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, List<Guid> seznamAifo)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // Both a null list and an empty list are rejected with ArgumentNullException.
            if (seznamAifo == null || seznamAifo.Count == 0)
                throw new ArgumentNullException("seznamAifo");

            RobCtiHromadneAifo.MapaAifoType mapaAifo = null;

            // The same mapaAifo variable is passed each time, so the helper builds one map across
            // all entries. With three Guids, the helper is called three times on that map.
            foreach (Guid item in seznamAifo)
            {
                ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, item);
            }

            IszrRobCtiHromadneAifoService iszrWebService = new IszrRobCtiHromadneAifoService();

            RobCtiHromadneAifoResponseType response;

            RobCtiHromadneAifoType zprava = new RobCtiHromadneAifoType();

            zprava.Zadost = new RobCtiHromadneAifoTypeZadost();
            // No fields of the data element are set here, so the identifiers reach the service
            // only through MapaAifo.
            zprava.Zadost.RobCtiHromadneAifoData = new RobCtiHromadneAifoDataType();

            zprava.AutorizaceInfo = new AutorizaceType();

            // The overwrite happens before DejAutorizaceInfo, unlike the single-record read. The
            // caller's token keeps this value afterwards.
            autorizacniToken.VycetAtributu = 417779;

            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");

            zprava.MapaAifo = mapaAifo;

            // A fixed reason string is passed in place of the token's DuvodUcelPristupu.
            IDM.ISZR.ZadostInfoIszrType zadostInfo = (IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, "Zpracování notifikací ROB", "E08", false, iszrWebService);

            zprava.ZadostInfo = new RobCtiHromadneAifo.ZadostInfoIszrType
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
                response = iszrWebService.IszrRobCtiHromadneAifo(zprava);
            }
            catch (Exception ex)
            {
                Common.UlozLog(zprava,iszrWebService);

                // The request id is parsed as a Guid to locate the operational log entry that the
                // error is written to.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E08", ex, iszrWebService);
            } 

            Common.UlozLog(zprava,response);

            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            return response;
        }
    }
}
