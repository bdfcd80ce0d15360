/*
 * Asks the IszrRobCtiZmenyZaloz web service for changes, selected either by a change id or by a
 * start time with an optional end time, and returns the response. It follows the usual path: check
 * the tokens, build and copy the request info, set authorization, fill in the selector, call the
 * service, then log the request and its outcome. It overwrites VycetAtributu on the caller's
 * authorization token, and the caller still sees that value after the call.
 */
using System;

using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;

using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;

using Syvafen.KZR.ISZR.RobCtiZmenyZaloz;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRobCtiZmenyZaloz
    {
        public static RobCtiZmenyZalozResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, long? iszrZmenaId, DateTime? CasOd, DateTime? CasDo)
        {
            if (prihlasovaciToken == null) throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (autorizacniToken == null) throw new ArgumentNullException(nameof(autorizacniToken));
            // CasOd is required even when a positive iszrZmenaId is passed and the date is not
            // sent, because it is the fallback selector.
            if (CasOd == null) throw new ArgumentNullException(nameof(CasOd));

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            RobCtiZmenyZalozResponseType response;

            RobCtiZmenyZalozType request = new RobCtiZmenyZalozType();
            IszrRobCtiZmenyZalozService service = new IszrRobCtiZmenyZalozService();

            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, "Načtení změn ROB", "E103", false, service);

            request.ZadostInfo = new RobCtiZmenyZaloz.ZadostInfoIszrType()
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

            // The attribute set is forced to ICO before the authorization list is built. The list
            // sent therefore reflects ICO whatever the caller passed, and the token object keeps
            // the new value.
            autorizacniToken.VycetAtributu = (int)Syvafen.IDM.Business.enOdpovedAtributuRob.ICO;
            request.AutorizaceInfo = new RobCtiZmenyZaloz.AutorizaceType();
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            request.Zadost = new RobCtiZmenyZaloz.RobCtiZmenyZalozTypeZadost();
            request.Zadost.RobCtiZmenyZalozData = new RobCtiZmenyZaloz.RobCtiZmenyZalozDataType();
            // A positive id wins. Otherwise Item gets CasOd, so iszrZmenaId null with CasOd set
            // sends the start time instead of an id.
            if (iszrZmenaId != null && iszrZmenaId > 0)
                request.Zadost.RobCtiZmenyZalozData.Item = iszrZmenaId;
            else
                request.Zadost.RobCtiZmenyZalozData.Item = CasOd;

            // CasDo is copied only when given. Otherwise the property keeps the value it had when
            // the data object was constructed.
            if (CasDo != null)
                request.Zadost.RobCtiZmenyZalozData.CasDo = (DateTime)CasDo;

            try
            {
                response = service.IszrRobCtiZmenyZaloz(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the service and the exception text is
                // added to the log entry found through AgendaZadostId. The error is then rethrown
                // as EGONException with the same "E103" used when the request info was created.
                Common.UlozLog(request, service);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E103", ex, service);
            }

            // Reached only when the call returned, so response.OdpovedInfo is read from a real
            // reply.
            Common.UlozLog(request, response);

            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }
    }
}
