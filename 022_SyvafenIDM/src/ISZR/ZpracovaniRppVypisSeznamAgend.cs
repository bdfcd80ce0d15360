/*
 * Asks the RPP register, through the ISZR web service, for the list of agendas (message E106). One
 * static method checks that a token and both codes are present, builds the request, sends it
 * synchronously and logs the request with its response. A failed call is recorded in the
 * operational log and rethrown as EGONException. After a successful call, ZpracujOdpoved only
 * updates the operational log.
 */
using System;
using Syvafen.IDM.ISZR.RppVypisSeznamAgend;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Zpracovani E106 - RppVypisSeznamAgend - Seznam povolených AGEND s ČINNOSTMI (Za)
    /// </summary>
    public class ZpracovaniRppVypisSeznamAgend
    {
        #region public static functions

        /// <summary>
        /// Unlike the agenda detail queries, there is no length check on the codes; only null and
        /// empty values are rejected.
        /// </summary>
        public static RppVypisSeznamAgendResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti)
        {
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (string.IsNullOrEmpty(kodAgendy))
            {
                throw new ArgumentNullException(nameof(kodAgendy));
            }

            if (string.IsNullOrEmpty(kodCinnosti))
            {
                throw new ArgumentNullException(nameof(kodCinnosti));
            }

            IszrRppVypisSeznamAgendService ws = new IszrRppVypisSeznamAgendService();
            RppVypisSeznamAgendResponseType response = null;

            #region request
            RppVypisSeznamAgendType request = new RppVypisSeznamAgendType();
            // The data element carries no fields, so the query names no particular agenda.
            request.Zadost = new RppVypisSeznamAgendTypeZadost() { RppVypisSeznamAgendData = new RppVypisSeznamAgendDataType() };
            request.AutorizaceInfo = new AutorizaceType();
            // The authorization list is set as a literal string here, while the other RPP queries
            // build it with Spol.DejAutorizaceInfo.
            request.AutorizaceInfo.SeznamUdaju = "KodAgendy Cinnosti";
            ZadostInfoIszrType zadostInfo;
            zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Aktualizace seznamu agend a činností", "E106", false, ws);
            // The header from Spol.VytvorZadostInfoWS is copied field by field into this proxy's
            // type.
            request.ZadostInfo = new RppVypisSeznamAgend.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };
            #endregion

            #region REQUEST

            try
            {
                response = ws.IszrRppVypisSeznamAgend(request);
            }
            catch (Exception e)
            {
                // On failure the request is logged, the error is added to the log entry found by
                // AgendaZadostId, and the exception is rethrown as EGONException with code E106.
                Common.UlozLog(request, ws);

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), e.ToString());

                throw new EGONException("E106", e, ws);
            }
            #endregion

            #region RESPONSE
            Common.UlozLog(request, response);

            // The response is only added to the operational log; no local agenda records are
            // changed.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
            #endregion
        }

        #endregion

        #region private static functions

        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisSeznamAgendResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }

        #endregion
    }
}
