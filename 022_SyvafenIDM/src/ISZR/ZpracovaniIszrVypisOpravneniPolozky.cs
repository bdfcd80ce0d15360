/*
 * Queries the ISZR service IszrVypisOpravneniPolozky for one agenda, activity and OVM code and
 * returns its response. PosliZadost checks its arguments, builds the request header through
 * Spol.VytvorZadostInfoWS with code E227 and fills the request body from the same three codes. It
 * then calls the service, logs the request and response, and passes the response status to
 * LogProvozni. If the call fails, the error is logged under the header's AgendaZadostId and
 * rethrown as EGONException with code E227.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;
using Syvafen.IDM.ISZR.IszrVypisOpravneniPolozky;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Pomocné zpracování RPP IszrVypisOpravneniPolozky
    /// </summary>
    public sealed class ZpracovaniIszrVypisOpravneniPolozky
    {
        /// <summary>
        /// Zpracuj volání - blokováno do fronty
        /// </summary>
        /// <returns>odpoved z volani</returns>
        public static IszrVypisOpravneniPolozkyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string kodOvm)
        {
            // Checks run in a fixed order: null token, then empty codes, then lengths. An empty
            // kodAgendy therefore raises ArgumentNullException before any length is checked.
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (string.IsNullOrEmpty(kodAgendy))
            {
                throw new ArgumentNullException("kodAgendy");
            }

            if (string.IsNullOrEmpty(kodCinnosti))
            {
                throw new ArgumentNullException("kodCinnosti");
            }

            if (string.IsNullOrEmpty(kodOvm))
            {
                throw new ArgumentNullException("kodOvm");
            }

            // The limits are 15 characters for kodAgendy and kodCinnosti and 36 for kodOvm. For
            // example, a 16-character kodAgendy throws ArgumentOutOfRangeException, while one of
            // exactly 15 characters passes.
            if (kodAgendy.Length > 15)
            {
                throw new ArgumentOutOfRangeException("kodAgendy", "max 15 znaků");
            }

            if (kodCinnosti.Length > 15)
            {
                throw new ArgumentOutOfRangeException("kodCinnosti", "max 15 znaků");
            }

            if (kodOvm.Length > 36)
            {
                throw new ArgumentOutOfRangeException("kodOvm", "max 36 znaků");
            }

            IszrVypisOpravneniPolozkyResponseType response;
            var iszrService = new IszrVypisOpravneniPolozkyService();
            var request = new IszrVypisOpravneniPolozkyType();
            var infoPomosluzby = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.SouborovyExportBezOpravneni, "Zjištění stavu služeb ISZR", "E227", false, iszrService);
            // Header values are copied field by field into this service's own ZadostInfoIszrType.
            request.ZadostInfo = new IszrVypisOpravneniPolozky.ZadostInfoIszrType()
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
            request.Zadost = new IszrVypisOpravneniPolozkyTypeZadost();
            request.Zadost.IszrVypisOpravneniPolozkyData = new IszrVypisOpravneniPolozkyDataType();
            // kodCinnosti goes into AgendovaRole, so the body carries the caller's agenda, role
            // and OVM codes, the first two of which also went into the header call above.
            request.Zadost.IszrVypisOpravneniPolozkyData.Agenda = kodAgendy;
            request.Zadost.IszrVypisOpravneniPolozkyData.AgendovaRole = kodCinnosti;
            request.Zadost.IszrVypisOpravneniPolozkyData.Ovm = kodOvm;
            try
            {
                response = iszrService.IszrVypisOpravneniPolozky(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(request, iszrService);
                // new Guid requires AgendaZadostId to be a GUID string, and the exception text is
                // attached under that id before the rethrow.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E227", ex, iszrService);
            }
            Common.UlozLog(request, response);
            zpracujOdpoved(prihlasovaciToken, response);
            return response;
        }
        /// <summary>
        /// Writes two log entries for each successful response: first the Status text under the
        /// response's own AgendaZadostId, then the whole OdpovedInfo with the flag false. The
        /// response's AgendaZadostId must also parse as a GUID.
        /// </summary>
        private static void zpracujOdpoved(PrihlasovaciToken prihlasovaciToken, IszrVypisOpravneniPolozkyResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(response.OdpovedInfo.AgendaZadostId), response.OdpovedInfo.Status.ToString());
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyIszr(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
