/*
 * Performs the same lookup by ICO as the RosCtiIco variant, but against the IszrRosCtiIco2 service
 * with its own generated types and the code "E256". The request is built in the same order, so the
 * authorization list uses the caller's attribute set while the token is left set to VSE. After a
 * successful call the response is logged. ZpracujOdpoved then rebuilds the response's OdpovedInfo
 * as an IDM type with a single result detail and completes the operational log entry through the
 * IDM log helper.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiIco2;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRosCtiIco2
    {
        public static RosCtiIco2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int ico)
        {
            if (prihlasovaciToken == null) throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (autorizacniToken == null) throw new ArgumentNullException(nameof(autorizacniToken));

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // An ico of zero or below stops here, after the tokens are checked but before anything
            // is sent.
            if (ico <= 0) throw new ArgumentNullException(nameof(ico));

            IszrRosCtiIco2Service service = new IszrRosCtiIco2Service();
            RosCtiIco2ResponseType response = null;

            RosCtiIco2Type request = new RosCtiIco2Type();

            request.Zadost = new RosCtiIco2TypeZadost();
            request.Zadost.RosCtiIco2Data = new RosCtiIco2DataType();
            request.Zadost.RosCtiIco2Data.Ico = ico;

            request.AutorizaceInfo = new RosCtiIco2.AutorizaceType();
            // This list uses the caller's VycetAtributu. Only the request-info creation below sees
            // VSE, and the caller's token keeps VSE after the call.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");
            // u volání RosCtiIco se načítá vždy celá autorizace
            autorizacniToken.VycetAtributu = (int)Syvafen.IDM.Business.enOdpovedAtributuRob.VSE;

            // "E256" is used both here and in the EGONException below, which ties the request and
            // its failure to the same code.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E256", false, service);

            request.ZadostInfo = new RosCtiIco2.ZadostInfoIszrType()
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
                response = service.IszrRosCtiIco2(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the service object. The exception text is
                // added to the log entry located by parsing AgendaZadostId as a Guid, and the
                // error is rethrown wrapped.
                Common.UlozLog(request, service);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new System.Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E256", ex, service);
            }

            Common.UlozLog(request, response);

            // Reached only on success, so response and its OdpovedInfo come from a real reply.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;

        }

        /// <summary>
        /// Converts the RosCtiIco2 response info into the IDM OdpovedInfoType and passes it to the
        /// IDM LogProvozni helper, with false as the third argument.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RosCtiIco2ResponseType response)
        {
            //uprava a doplneni informace do logu
            Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] vysledekDetail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[]
            {
                new Syvafen.IDM.ISZR.StatusTypeVysledekDetail()
                {
                    Prijemce = null,
                    Puvodce = null,
                    VysledekSubKod = Syvafen.IDM.ISZR.VysledekSubKodType.ISZR_VSK_16,
                    VysledekPopis = response.OdpovedInfo.Status.VysledekDetail != null ? response.OdpovedInfo.Status.VysledekDetail.ToString() : ""
                }
            };

            // The result code is copied as is, and only the detail list is replaced by the single
            // entry above.
            Syvafen.IDM.ISZR.StatusType status = new Syvafen.IDM.ISZR.StatusType()
            {
                VysledekKod = response.OdpovedInfo.Status.VysledekKod,
                VysledekDetail = vysledekDetail
            };

            // Only the two ids, the response id and the response time are copied field by field.
            // Any other OdpovedInfo field is left unset in the object that gets logged.
            Syvafen.IDM.ISZR.OdpovedInfoType odpovedInfo = new Syvafen.IDM.ISZR.OdpovedInfoType()
            {
                AgendaZadostId = response.OdpovedInfo.AgendaZadostId,
                CasOdpovedi = response.OdpovedInfo.CasOdpovedi,
                IszrZadostId = response.OdpovedInfo.IszrZadostId,
                RegOdpovedId = response.OdpovedInfo.RegOdpovedId,
                Status = status
            };

            Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, odpovedInfo, false);

        }
    }
}
