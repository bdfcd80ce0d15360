/*
 * Sends one IszrProbe request and returns the response. PosliZadost builds the request header
 * through Spol.VytvorZadostInfoWS, copies it into the probe request and calls the service. On
 * success it logs the request and response with Common.UlozLog and passes the response info to
 * LogProvozni through zpracujOdpoved. On failure it logs and rethrows the error as EGONException
 * with code E164.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;
using Syvafen.IDM.ISZR.IszrProbe;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Pomocné zpracování RPP IszrProbe
    /// </summary>
    public sealed class ZpracovaniIszrProbe
    {
        /// <summary>
        /// Zpracuj volání - blokováno do fronty
        /// </summary>
        /// <returns>odpoved z volani</returns>
        public static IszrProbeResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti)
        {

            IszrProbeResponseType response;
            var iszrService = new IszrProbeService();
            var request = new IszrProbeType();
            // The header is built with code E164 and the service instance, and the same code tags
            // the exception thrown below.
            var infoPomosluzby = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.SouborovyExportBezOpravneni, "Zjištění stavu služeb ISZR", "E164", false, iszrService);
            // The header is copied field by field into the probe's own ZadostInfoIszrType, the
            // type that request.ZadostInfo takes.
            request.ZadostInfo = new IszrProbe.ZadostInfoIszrType()
            {
                Agenda = infoPomosluzby.Agenda,
                AgendaZadostId = infoPomosluzby.AgendaZadostId,
                AgendovaRole = infoPomosluzby.AgendovaRole,
                AisSpecified = infoPomosluzby.AisSpecified,
                Ais = infoPomosluzby.Ais,
                CasZadosti = infoPomosluzby.CasZadosti,
                DuvodUcel = infoPomosluzby.DuvodUcel,
                IszrZadostId = infoPomosluzby.IszrZadostId,
                Ovm = infoPomosluzby.Ovm,
                PredchoziZadostId = infoPomosluzby.PredchoziZadostId,
                PrioritaAis = infoPomosluzby.PrioritaAis,
                PrioritaAisSpecified = infoPomosluzby.PrioritaAisSpecified,
                Subjekt = infoPomosluzby.Subjekt,
                Uzivatel = infoPomosluzby.Uzivatel
            };
            // The probe body takes nothing from the arguments, and SeznamRozhrani is its only
            // field set, to an empty string.
            request.Zadost = new IszrProbeTypeZadost();
            request.Zadost.IszrProbeData = new IszrProbeDataType();
            request.Zadost.IszrProbeData.SeznamRozhrani = String.Empty;
            try
            {
                response = iszrService.IszrProbe(request);
            }
            catch(Exception ex)
            {
                Common.UlozLog(request, iszrService);
                // new Guid requires AgendaZadostId to hold a GUID string, and the full exception
                // text is recorded under that id.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E164", ex, iszrService);
            }
            // This line runs only after a successful call, so the request and response are logged
            // before the response info is processed.
            Common.UlozLog(request, response);
            zpracujOdpoved(prihlasovaciToken, response);
            return response;
        }

        private static void zpracujOdpoved(PrihlasovaciToken prihlasovaciToken, IszrProbeResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
