/*
 * Sends the RPP request for the permissions to perform a service. It checks its inputs first, then
 * builds the shared header through Spol.VytvorZadostInfoWS and copies it into this service's
 * header type. It sends the request with a plain object as the request data and returns the
 * response. Request and response, or request and service on failure, go to the file log, and the
 * response header goes to the operational log through the public ZpracujOdpoved.
 */
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using System;

namespace Syvafen.IDM.ISZR
{
    public class ZpracovaniRppVypisOpravneniNaProvedeniSluzby
    {
        /// <summary>
        /// Pošle ISZR žádost.
        /// </summary>
        /// <param name="prihlasovaciToken">Data potřebná k identifikaci a autentifikaci subjektu žádajícího o služby systému pro ISZR.</param>
        /// <param name="kodAgendy">Kód agendy.</param>
        /// <param name="kodCinnosti">Kód činnosti v agendě.</param>
        /// <param name="sluzba">Číslo služby.</param>
        /// <param name="verzeSluzby">Verze služby.</param>
        public static RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti,
            string sluzba, string verzeSluzby)
        {
            // Null checks run before length checks, and an empty string also raises
            // ArgumentNullException, so "" for kodAgendy is reported as null rather than as out of
            // range.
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
            if (string.IsNullOrEmpty(sluzba))
            {
                throw new ArgumentNullException("sluzba");
            }
            // Each of the three codes may have at most 15 characters; for example, a 16-character
            // kodAgendy throws ArgumentOutOfRangeException before anything is sent.
            if (kodAgendy.Length > 15)
            {
                throw new ArgumentOutOfRangeException("kodAgendy", "max 15 znaků");
            }
            if (kodCinnosti.Length > 15)
            {
                throw new ArgumentOutOfRangeException("kodCinnosti", "max 15 znaků");
            }
            if (sluzba.Length > 15)
            {
                throw new ArgumentOutOfRangeException("sluzba", "max 15 znaků");
            }


            RppVypisOpravneniNaProvedeniSluzby.IszrRppVypisOpravneniNaProvedeniSluzbyService ws = new RppVypisOpravneniNaProvedeniSluzby.IszrRppVypisOpravneniNaProvedeniSluzbyService();
            RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyResponseType response;
            RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyType request = new RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyType();

            ZadostInfoIszrType zadostInfoIszrType = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti,
                    enRegistr.RPP, "Načtení oprávnění", "E147", false, ws);

            // Only the listed fields reach the request, the same set that the RPP listing calls
            // copy.
            request.ZadostInfo = new RppVypisOpravneniNaProvedeniSluzby.ZadostInfoIszrType()
            {
                Agenda = zadostInfoIszrType.Agenda,
                AgendaZadostId = zadostInfoIszrType.AgendaZadostId,
                AgendovaRole = zadostInfoIszrType.AgendovaRole,
                AisSpecified = zadostInfoIszrType.AisSpecified,
                Ais = zadostInfoIszrType.Ais,
                CasZadosti = zadostInfoIszrType.CasZadosti,
                DuvodUcel = zadostInfoIszrType.DuvodUcel,
                IszrZadostId = zadostInfoIszrType.IszrZadostId,
                Ovm = zadostInfoIszrType.Ovm,
                PredchoziZadostId = zadostInfoIszrType.PredchoziZadostId,
                PrioritaAis = zadostInfoIszrType.PrioritaAis,
                PrioritaAisSpecified = zadostInfoIszrType.PrioritaAisSpecified,
                Subjekt = zadostInfoIszrType.Subjekt,
                Uzivatel = zadostInfoIszrType.Uzivatel
            };


            request.Zadost = new RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyTypeZadost();
            // The data element is a bare object, so the request carries no filter values here.
            request.Zadost.RppVypisOpravneniNaProvedeniSluzbyData = new object();

            try
            {
                response = ws.IszrRppVypisOpravneniNaProvedeniSluzby(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, ws });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                // The code "E147" matches the one passed to VytvorZadostInfoWS for this request.
                throw new Core.Exceptions.EGONException("E147", ex, ws);
            }

            //Pokud vrátí nějakou odpověď, tak ji zaevidujeme do logu.
            Common.UlozLog(new object[] { request, response });
            ZpracujOdpoved(prihlasovaciToken, response);
            return (response);
        }

        /// <summary>
        /// Zpracovat odpověď s oprávněními na provedení služby.
        /// </summary>
        /// <param name="response">Odpověď od ISZR.</param>
        public static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisOpravneniNaProvedeniSluzby.RppVypisOpravneniNaProvedeniSluzbyResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
