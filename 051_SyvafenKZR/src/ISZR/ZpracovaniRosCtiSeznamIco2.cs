/*
 * Sends one ROS request under service code E258 for a caller-supplied list of IČO numbers and
 * returns the raw service response. Both tokens are null-checked and passed to
 * ZpracovaniCommon.OverTokeny. Every number in the list is then range-checked before anything is
 * built. The request carries the numbers and asks for operational data. Its authorization list
 * comes from the token attributes, and its ZadostInfo comes from Spol.VytvorZadostInfoWS, which
 * needs the service proxy. On failure the request is logged and the error wrapped; on success the
 * status is converted into the shared IDM types and written to the operational log.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web.Services.Protocols;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using WS = Syvafen.KZR.ISZR.RosCtiSeznamIco2;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Trida zajistuje volani sluzby ROS.
    /// </summary>
    public static class ZpracovaniRosCtiSeznamIco2
    {
        /// <summary>
        /// Zajišťuje odeslání žádosti o načtení aktuálních údajů seznamu ekonomických subjektů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token uživatele</param>
        /// <param name="autorizacniToken">Autorizační token žádosti</param>
        /// <param name="SeznamIco2">Seznam Ico2 k vyhledani</param>
        /// <returns>RosCtiSeznamIco2ResponseType - vrací odpověď služby "E258 - Čtení údajů ekonomických subjektů"</returns>
        public static RosCtiSeznamIco2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, List<int> SeznamIco2)
        {
            #region Kontrola zadaných parametrů

            // Both null checks come before ZpracovaniCommon.OverTokeny, so that call only ever
            // receives non-null tokens.
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // kontrola zadaného SeznamIco. Pokud je není nastaven nebo je jí null pak vyhození vyjímky
            if (SeznamIco2 == null || SeznamIco2.Count == 0)
            {
                // A null list and an empty list end in the same ArgumentNullException, so a caller
                // cannot tell the two cases apart by exception type.
                throw new ArgumentNullException("SeznamIco2");
            }

            // kontrola, že jsou v seznamu zadané jen Ičo menší než 100 milionů a větší než 0
            if (SeznamIco2 != null && SeznamIco2.Count > 0)
            {
                // Accepted values run from 1 to 99999999 inclusive: 0 fails the first test,
                // 100000000 fails the second and 12345678 passes. The loop stops at the first bad
                // value, and nothing has been sent at that point.
                foreach (Int32 ico in SeznamIco2)
                {
                    if (ico < 1)
                    {
                        throw new ArgumentOutOfRangeException("SeznamIco2", "Seznam IČ obsahuje IČ s hodnotu menší než 1");
                    }

                    if (ico > 99999999)
                    {
                        throw new ArgumentOutOfRangeException("SeznamIco2", "Seznam IČ obsahuje IČ s hodnotu větší než 99999999");
                    }
                }
            }


            #endregion

            #region Inicializace, tvoření žádosti a volání WS

            // The proxy is created before the request because VytvorZadostInfoWS and the
            // EGONException raised on failure both take it as an argument.
            IszrRosCtiSeznamIco2Service ws = new IszrRosCtiSeznamIco2Service();
            RosCtiSeznamIco2ResponseType response = null;

            // vytvoření objektu žádosti
            RosCtiSeznamIco2Type request = new RosCtiSeznamIco2Type();

            // vytvoření sekce Zadost
            request.Zadost = new RosCtiSeznamIco2TypeZadost();

            // vytvoření objektu RosCtiSeznamIco2Data
            request.Zadost.RosCtiSeznamIco2Data = new RosCtiSeznamIco2DataType();

            // naplnění IČO pro hledání podle seznamu předaného v parametru
            request.Zadost.RosCtiSeznamIco2Data.Ico = SeznamIco2.ToArray();

            // požadavek na načtení provozních údajů
            request.Zadost.RosCtiSeznamIco2Data.NacistProvozniUdaje = true;
            
            // vytvoření sekce AutorizaceInfo
            request.AutorizaceInfo = new WS.AutorizaceType();
            // The authorized data items are derived from the authorization token's VycetAtributu,
            // scoped to the ROS register.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            // vytvoření sekce ZadostInfo
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                                                prihlasovaciToken, autorizacniToken, 
                                                autorizacniToken.DuvodUcelPristupu, "E258", false, ws);

            // ZadostInfo is built once as the shared IDM type and then copied member by member
            // into this service's own proxy type. A member left out of this list is not sent, so a
            // new ZadostInfo field must be added here too.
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
                // Any exception from the call lands in the catch below, not just SOAP faults.
                response = ws.IszrRosCtiSeznamIco2(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged together with the proxy. The operational log
                // entry keyed by the request's AgendaZadostId, parsed as a Guid, gets the
                // exception text before the error is rethrown.
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                // The original exception is kept as the inner exception of an EGONException tagged
                // with the service code, so callers see one exception type for every failure of
                // this call.
                throw new EGONException("E258", ex, ws);
            }
            Common.UlozLog(request, response);

            #endregion

            #region Zpracování výsledků

            // z vrácených dat ve struktuře zpetnaVazba, pokud obsahují nějaké výstupy vyskládáme seznam reportů pro zobrazení v GUI
            var status = new Syvafen.IDM.ISZR.StatusType();
            // Stays null when the response has no VysledekDetail. In that case
            // status.VysledekDetail is left unset instead of getting an empty array.
            Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] detailReturn = null;

            // slozeni statusu z detailu
            if (response.OdpovedInfo.Status.VysledekDetail != null)
            {
                detailReturn =
                    new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[response.OdpovedInfo.Status.VysledekDetail.Length];

                // The index starts at -1 and is incremented before each store. With three details,
                // the copies land in slots 0, 1 and 2 in response order.
                int index = -1;
                foreach (WS.StatusTypeVysledekDetail detail in response.OdpovedInfo.Status.VysledekDetail)
                {
                    Syvafen.IDM.ISZR.StatusTypeVysledekDetail newStatus = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail();
                    // The enum casts convert by underlying numeric value. The proxy enum and the
                    // IDM enum must keep the same numbering for a code to keep its meaning, and
                    // the same holds for VysledekKod below.
                    newStatus.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)detail.VysledekSubKod;
                    newStatus.VysledekPopis = detail.VysledekPopis;
                    index++;
                    detailReturn[index] = newStatus;
                }
            }
            status.VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)response.OdpovedInfo.Status.VysledekKod;
            if (detailReturn != null)
                status.VysledekDetail = detailReturn;

            // slozeni odpovedi
            var odpoved = new Syvafen.IDM.ISZR.OdpovedInfoType()
                              {
                                  AgendaZadostId = response.OdpovedInfo.AgendaZadostId,
                                  CasOdpovedi = response.OdpovedInfo.CasOdpovedi,
                                  IszrZadostId = response.OdpovedInfo.IszrZadostId,
                                  RegOdpovedId = response.OdpovedInfo.RegOdpovedId,
                                  Status = status
                              };

            // The converted OdpovedInfo is used only here, to update the operational log for the
            // user's login token.
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, odpoved, false);

            #endregion

            // The caller receives the unconverted proxy response, not the IDM copy built above.
            return response;
        }
    }
}
