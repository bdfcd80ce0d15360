/*
 * Asks the registry service for RÚIAN change files from a given date in one exchange format and
 * returns its answer. PosliZadost checks the tokens, builds the request from zmenyOd and the
 * format, copies the header from Spol.VytvorZadostInfoWS into the proxy's header type, and calls
 * the service. On success it logs the request and response and adds OdpovedInfo to the operational
 * log through ZpracujOdpoved. On failure it logs the request and rethrows the exception wrapped
 * with code E39.
 */
using System;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.RuianSouboryZmen;
using Common = Syvafen.IDM.ISZR.Common;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRuianSouboryZmen
    {
        /// <summary>
        /// Vyhledani informaci o soborech hromadneho zprostředkování základních registrů (RÚIAN).
        /// </summary>
        public static RuianSouboryZmenResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, TypVymennehoFormatuType typVymennehoFormatu, DateTime zmenyOd)
        {
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // zkontroluj, že autorizační token je přiřazen k přihlašovacímu tokenu
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            IszrRuianSouboryZmenService souboryZmenService = new IszrRuianSouboryZmenService();
            RuianSouboryZmenResponseType response = null;

            var request = new RuianSouboryZmenType();
            request.Zadost = new RuianSouboryZmenTypeZadost();
            request.Zadost.RuianSouboryZmenData = new SouboryZmenDotazType();

            // zmenyOd is passed through unchanged, including its time part and DateTimeKind.
            request.Zadost.RuianSouboryZmenData.DatumOd = zmenyOd;

            // The format is matched by member name, so only the names of the two enums need to
            // agree; if no name matches, TypVymennehoFormatu keeps the initial value of the new
            // SouboryZmenDotazType.
            Array values = Enum.GetValues(typeof(RuianSouboryZmen.TypVymennehoFormatuType));

            foreach (var value in values)
            {
                if (value.ToString() == typVymennehoFormatu.ToString())
                {
                    request.Zadost.RuianSouboryZmenData.TypVymennehoFormatu = (RuianSouboryZmen.TypVymennehoFormatuType)value;
                    break;
                }
            }

            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E39", false, souboryZmenService);

            // Each proxy namespace has its own ZadostInfoIszrType, so the IDM header is copied
            // field by field; a field left out here is not sent.
            request.ZadostInfo = new RuianSouboryZmen.ZadostInfoIszrType()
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
                response = souboryZmenService.IszrRuianSouboryZmen(request);
            }
            catch (Exception ex)
            {
                // No response exists in this path, so the request is logged together with the
                // service object instead.
                Common.UlozLog(request, souboryZmenService);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());

                // Unlike the success path, nothing else is logged after this point; the original
                // exception is kept inside the EGONException.
                throw new EGONException("E39", ex, souboryZmenService);
            }

            Common.UlozLog(request, response);
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RuianSouboryZmenResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
