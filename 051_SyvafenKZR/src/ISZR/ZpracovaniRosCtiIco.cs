/*
 * Looks up one subject by its ICO number through the IszrRosCtiIco web service and returns the raw
 * response. PosliZadost checks the tokens and the number, fills in the data and authorization
 * parts, then builds the request info and calls the service. The request and response are logged,
 * and ZpracujOdpoved then completes the operational log entry from the response's OdpovedInfo.
 * Failures are logged and rethrown as EGONException.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiIco;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRosCtiIco
    {
        public static RosCtiIcoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int ico)
        {
            if (prihlasovaciToken == null) throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (autorizacniToken == null) throw new ArgumentNullException(nameof(autorizacniToken));

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // Zero and negative numbers are rejected only after the token check, but before any
            // service object is created.
            if (ico <= 0) throw new ArgumentNullException(nameof(ico));

            IszrRosCtiIcoService service = new IszrRosCtiIcoService();
            RosCtiIcoResponseType response = null;

            RosCtiIcoType request = new RosCtiIcoType();

            request.Zadost = new RosCtiIcoTypeZadost();
            request.Zadost.RosCtiIcoData = new RosCtiIcoDataType();
            request.Zadost.RosCtiIcoData.Ico = ico;

            request.AutorizaceInfo = new RosCtiIco.AutorizaceType();
            // The authorization list is built from the caller's VycetAtributu before it is
            // overwritten below. The request therefore carries the caller's set, while
            // request-info creation sees VSE, and the token keeps VSE afterwards.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");
            // u volání RosCtiIco se načítá vždy celá autorizace
            autorizacniToken.VycetAtributu = (int)Syvafen.IDM.Business.enOdpovedAtributuRob.VSE;

            // The access reason is taken from the token itself. "E20" here matches the code of the
            // EGONException thrown on failure.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E20", false, service);

            request.ZadostInfo = new RosCtiIco.ZadostInfoIszrType()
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
                response = service.IszrRosCtiIco(request);
            }
            catch (Exception ex)
            {
                // The request is logged with the service because no response exists. The exception
                // text is then added to the log entry found by parsing AgendaZadostId as a Guid.
                Common.UlozLog(request, service);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new System.Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E20", ex, service);
            }

            Common.UlozLog(request, response);
            // Runs only after a successful call, so response is not null here.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;

        }

        /// <summary>
        /// Passes the response's OdpovedInfo unchanged to the KZR log helper.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RosCtiIcoResponseType response)
        {
            //uprava a doplneni informace do logu
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
        }
    }
}
