/*
 * Requests the RUIAN change list under service code E38 and returns the raw response. The list
 * starts from a fixed point and is restricted to changes in every attribute ZmenaAtributuType
 * defines. The tokens are null-checked but, unlike the other requests in this document, not passed
 * to ZpracovaniCommon.OverTokeny. ZadostInfo comes from Spol.VytvorZadostInfoWS with the token's
 * access purpose and is copied into the proxy type. Failures are logged and wrapped in
 * EGONException; on success, ZpracujOdpoved hands the OdpovedInfo unchanged to the operational
 * log.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Linq;
using System.Web.Services.Protocols;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RuianCtiSeznamZmen;
using WS = Syvafen.KZR.ISZR.RuianCtiSeznamZmen;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující volání služby ISZR.
    /// </summary>
    public static class ZpracovaniRuianCtiSeznamZmen
    {
        /// <summary>
        /// Zajišťuje volání služby.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token uživatele</param>
        /// <param name="autorizacniToken">Autorizační token žádosti</param>
        /// <returns>RuianCtiSeznamZmenResponseType - vrací záznam s odpovědí služby RuianCtiSeznamZmen</returns>
        public static RuianCtiSeznamZmenResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
        {
            #region Kontrola zadaných parametrů

            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }

            //NEOVEROVAT! token se tady pouziva z dvou DB.

            #endregion

            #region Inicializace, tvoření žádosti a volání WS

            IszrRuianCtiSeznamZmenService ws = new IszrRuianCtiSeznamZmenService();
            // The proxy already exists here because VytvorZadostInfoWS and the failure path's
            // EGONException both take it.
            RuianCtiSeznamZmenResponseType response = null;

            // vytvoření objektu žádosti
            RuianCtiSeznamZmenType request = new RuianCtiSeznamZmenType();

            // vytvoření sekce Zadost
            request.Zadost = new RuianCtiSeznamZmenTypeZadost();

            // vytvoření objektu RuianCtiSeznamZmenData
            request.Zadost.RuianCtiSeznamZmenData = new CtiSeznamZmenDotazType();
            // Zacatek gets a fixed calendar date in its Item slot, so every call asks for the
            // change list from the same starting point regardless of earlier runs.
            request.Zadost.RuianCtiSeznamZmenData.Zacatek = new CtiSeznamZmenVerzeType();
            request.Zadost.RuianCtiSeznamZmenData.Zacatek.Item = new
                DateTime(2012, 5, 1);
            // The restriction lists every ZmenaAtributuType value, so adding a member to that enum
            // widens the request with no change here.
            request.Zadost.RuianCtiSeznamZmenData.OmezeniNaZmenuAtributu = DejAtributyZmen();
            
            // vytvoření sekce ZadostInfo
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                                                prihlasovaciToken, autorizacniToken,
                                                autorizacniToken.DuvodUcelPristupu, "E38", false, ws);

            // Member-by-member copy from the shared IDM type into this service's proxy type; a
            // member not listed here is not sent.
            request.ZadostInfo = new WS.ZadostInfoIszrType()
            {
                Agenda = zadostInfoTemp.Agenda,
                AgendaZadostId = zadostInfoTemp.AgendaZadostId,
                AgendovaRole = zadostInfoTemp.AgendovaRole,
                AisSpecified = zadostInfoTemp.AisSpecified,
                Ais = zadostInfoTemp.Ais,
                CasZadosti = zadostInfoTemp.CasZadosti,
                DuvodUcel = zadostInfoTemp.DuvodUcel,
                IszrZadostId = zadostInfoTemp.IszrZadostId,
                Ovm = zadostInfoTemp.Ovm,
                PredchoziZadostId = zadostInfoTemp.PredchoziZadostId,
                PrioritaAis = zadostInfoTemp.PrioritaAis,
                PrioritaAisSpecified = zadostInfoTemp.PrioritaAisSpecified,
                Subjekt = zadostInfoTemp.Subjekt,
                Uzivatel = zadostInfoTemp.Uzivatel,
            };
            try
            {
                response = ws.IszrRuianCtiSeznamZmen(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the proxy, and the operational log entry
                // keyed by AgendaZadostId (parsed as a Guid) receives the exception text. The
                // EGONException tagged E38 then keeps the original as its inner exception.
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E38", ex, ws);
            }
            // Reached only when the call returned, so the request is logged with its response
            // rather than with the proxy.
            Common.UlozLog(request, response);

            #endregion

            #region Zpracování výsledků

            ZpracujOdpoved(prihlasovaciToken, response);

            #endregion

            return response;
        }

        /// <summary>
        /// Připraví seznam atributů.
        /// </summary>        
        private static ZmenaAtributuType[] DejAtributyZmen()
        {
            // Walks the array from Enum.GetValues with a non-generic enumerator and casts each
            // boxed value back. With three enum members the result has three entries in
            // Enum.GetValues order; an enum with no members would yield an empty array.
            List<ZmenaAtributuType> listVarianty = new List<ZmenaAtributuType>();
            IEnumerator enumInstance = Enum.GetValues(typeof(ZmenaAtributuType)).GetEnumerator();
            while (enumInstance.MoveNext())
                listVarianty.Add((ZmenaAtributuType)enumInstance.Current);

            return listVarianty.ToArray();
        }

        /// <summary>
        /// Zpracuje výslednou odpověď
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlášení usera</param>
        /// <param name="response">Odpověď</param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RuianCtiSeznamZmenResponseType response)
        {
            // Passes the proxy's OdpovedInfo directly, without conversion; response and its
            // OdpovedInfo are dereferenced here without a null check.
            Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
