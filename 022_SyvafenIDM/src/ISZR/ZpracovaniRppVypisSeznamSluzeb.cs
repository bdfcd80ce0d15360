/*
 * Sends one request for the list of services to a web service and returns the raw response.
 * PosliZadost checks its arguments and builds the request header with
 * Business.Spol.VytvorZadostInfoWS. It then copies that header into the service's own header type,
 * calls the service, and logs the request with the response. Last, ZpracujOdpoved adds the
 * response header to the operational log. If the call fails, the request is logged, the error is
 * added to the existing operational log entry keyed by AgendaZadostId, and an EGONException with
 * code "E135" is thrown.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR.RppVypisSeznamSluzeb;
using Syvafen.IDM.Business.Spoje;
using static System.Collections.Specialized.BitVector32;

namespace Syvafen.IDM.ISZR
{
    public class ZpracovaniRppVypisSeznamSluzeb
    {
        public static RppVypisSeznamSluzebResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            if (String.IsNullOrEmpty(kodAgendy))
                throw new ArgumentNullException(nameof(kodAgendy));
            if (String.IsNullOrEmpty(kodCinnosti))
                throw new ArgumentNullException(nameof(kodCinnosti));
            // Over-long codes are rejected before any service object or header is created; for
            // example, a 16-character kodAgendy throws ArgumentOutOfRangeException.
            if (kodAgendy.Length > 15)
                throw new ArgumentOutOfRangeException(nameof(kodAgendy), "max 15 znaků");
            if (kodCinnosti.Length > 15)
                throw new ArgumentOutOfRangeException(nameof(kodCinnosti), "max 15 znaků");

            IszrRppVypisSeznamSluzebService service = new IszrRppVypisSeznamSluzebService();

            RppVypisSeznamSluzebResponseType response;

            // формируем данные запроса (согласно XSD)
            RppVypisSeznamSluzebType request = new RppVypisSeznamSluzebType();

            request.Zadost = new RppVypisSeznamSluzebTypeZadost();
            // The data element is left empty, so the request sends no filter values, only the
            // header.
            request.Zadost.RppVypisSeznamSluzebData = new RppVypisSeznamSluzebDataType();

            // заголовок запроса
            ZadostInfoIszrType zadostInfo = (ZadostInfoIszrType)Business.Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.Zadny,
                "Načtení seznamu služeb", "E135", false, service);

            // The header is copied property by property into this namespace's own header type; a
            // property added to the header types must also be copied here or it is not sent.
            request.ZadostInfo = new RppVypisSeznamSluzeb.ZadostInfoIszrType()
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
                response = service.IszrRppVypisSeznamSluzeb(request);
            }
            catch (Exception ex) // Ошибка веб-сервиса
            {
                Common.UlozLog(request, service);

                // AgendaZadostId must parse as a GUID string for this step to reach the throw
                // below.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new Core.Exceptions.EGONException("E135", ex, service);
            }

            Common.UlozLog(request, response);

            // обработка ответа

            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Only the response header goes into the existing operational log entry; the response body
        /// is not read here.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisSeznamSluzebResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
