/*
 * Sends one request to the IszrRobCtiZmeny web service and returns its response. PosliZadost
 * checks both tokens and builds request info through Spol.VytvorZadostInfoWS. It copies that info
 * into the service's own request type, fills in authorization data and the change selector, and
 * then calls the service. The request and its outcome are saved through Common.UlozLog, and the
 * existing operational log entry for the request is completed on success or on failure.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RobCtiZmeny;
using System;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRobCtiZmeny
    {
        public static RobCtiZmenyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, long? iszrZmenaId)
        {
            if (prihlasovaciToken == null) throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (autorizacniToken == null) throw new ArgumentNullException(nameof(autorizacniToken));

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            RobCtiZmenyResponseType response;

            RobCtiZmenyType request = new RobCtiZmenyType();
            IszrRobCtiZmenyService service = new IszrRobCtiZmenyService();

            // The request info is created against the same service instance that later sends the
            // call. The code "E07" passed here is also the code of the EGONException thrown on
            // failure.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, "Načtení notifikací ROB", "E07", false, service);

            // The generated proxy has its own ZadostInfoIszrType, so each field is copied over by
            // hand. A field left out here would be sent unset.
            request.ZadostInfo = new RobCtiZmeny.ZadostInfoIszrType()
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

            request.AutorizaceInfo = new RobCtiZmeny.AutorizaceType();
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            request.Zadost = new RobCtiZmeny.RobCtiZmenyTypeZadost();
            request.Zadost.RobCtiZmenyData = new RobCtiZmeny.RobCtiZmenyDataType();
            // Item takes either a change id or a date. A positive id selects by id. A null, zero
            // or negative id falls back to the database server's time minus one day, so an id of 0
            // sends a timestamp 24 hours back.
            if (iszrZmenaId != null && iszrZmenaId > 0)
                request.Zadost.RobCtiZmenyData.Item = iszrZmenaId;
            else
                //vse od minuleho dne
                request.Zadost.RobCtiZmenyData.Item = DataConnector.GetInstance(SQLConfig.enUloziste.MasterSOR).getServerDate().AddDays(-1.0);

            try
            {
                response = service.IszrRobCtiZmeny(request);
            }
            catch (Exception ex)
            {
                // No response exists here, so the request is logged together with the service
                // object. The AgendaZadostId string is parsed as a Guid to find the log entry that
                // receives the exception text, and then the error is rethrown wrapped.
                Common.UlozLog(request, service);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E07", ex, service);
            }

            Common.UlozLog(request, response);

            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }
    }
}
