/*
 * Asks the registry service for information about RÚIAN bulk data files in one exchange format and
 * returns its answer. PosliZadost checks both tokens, builds the request, copies the header from
 * Spol.VytvorZadostInfoWS into the proxy's own header type, calls the service, and then records
 * the outcome in the operational log through ZpracujOdpoved. On failure it logs the request
 * against the service object, attaches the error to the operational log entry addressed by
 * AgendaZadostId, and rethrows the exception wrapped with code E40.
 */
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.RuianSouboryDat;
using System;
using System.Diagnostics;
using Common = Syvafen.IDM.ISZR.Common;


namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRuianSouboryDat
    {
        /// <summary>
        /// Vyhledani informaci o soborech hromadneho zprostředkování základních registrů (RÚIAN).
        /// </summary>
        public static RuianSouboryDatResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, TypVymennehoFormatuType typVymennehoFormatu)
        {
            Trace.TraceInformation("ZpracovaniRuianSouboryDat.PosliZadost Begin");
            // Both null checks must run before OverTokeny and before
            // autorizacniToken.DuvodUcelPristupu is read further down.
            if (prihlasovaciToken == null) { throw new System.ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new System.ArgumentNullException("autorizacniToken"); }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            IszrRuianSouboryDatService souboryDatService = new IszrRuianSouboryDatService();
            RuianSouboryDatResponseType response = null;

            var request = new RuianSouboryDatType();
            request.Zadost = new RuianSouboryDatTypeZadost();
            request.Zadost.RuianSouboryDatData = new SouboryDatDotazType();

            // The format is mapped by member name rather than by numeric value, so the caller's
            // enum and the proxy's enum only need matching names; if no name matches,
            // TypVymennehoFormatu keeps the value the new SouboryDatDotazType started with.
            Array values = Enum.GetValues(typeof(RuianSouboryDat.TypVymennehoFormatuType));

            foreach (var value in values)
            {
                if (value.ToString() == typVymennehoFormatu.ToString())
                {
                    request.Zadost.RuianSouboryDatData.TypVymennehoFormatu = (RuianSouboryDat.TypVymennehoFormatuType)value;
                    break;
                }
            }

            // The code E40 given here is the same one used in the EGONException below.
            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E40", false, souboryDatService);

            // The header comes back as the IDM type, and the proxy has its own ZadostInfoIszrType,
            // so each field is copied by hand; a new header field is dropped unless it is added
            // here too.
            request.ZadostInfo = new RuianSouboryDat.ZadostInfoIszrType()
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
                response = souboryDatService.IszrRuianSouboryDat(request);                
            }
            catch (Exception ex)
            {
                Common.UlozLog(request, souboryDatService);                
                // AgendaZadostId is parsed as a Guid to address the operational log entry for this
                // request.
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                Trace.TraceError(string.Format("ZpracovaniRuianSouboryDat.PosliZadost err {0}", ex.ToString()));
                throw new EGONException("E40", ex, souboryDatService);
            }

            // On success the request is logged with the response, and only after that is the
            // response's OdpovedInfo added to the operational log.
            Common.UlozLog(request, response);
            ZpracujOdpoved(prihlasovaciToken, response);

            Trace.TraceInformation("ZpracovaniRuianSouboryDat.PosliZadost End");
            return response;
        }
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RuianSouboryDatResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
