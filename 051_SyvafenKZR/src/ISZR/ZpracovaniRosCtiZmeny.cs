/*
 * Sends a ROS request under service code E28 that reads changed economic-subject records and
 * returns the raw response. The read starts either from a given change ID or from one day before
 * the database server's current date. Tokens are null-checked and passed to
 * ZpracovaniCommon.OverTokeny. ZadostInfo comes from Spol.VytvorZadostInfoWS with a fixed purpose
 * text instead of the token's own, and is copied into the proxy type. Failures are logged and
 * wrapped in EGONException; on success the response's OdpovedInfo goes to the operational log
 * without conversion.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiZmeny;
using WS = Syvafen.KZR.ISZR.RosCtiZmeny;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující volání služby ISZR.
    /// </summary>
    public static class ZpracovaniRosCtiZmeny
    {
        /// <summary>
        /// Zajišťuje volání služby.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token uživatele</param>
        /// <param name="autorizacniToken">Autorizační token žádosti</param>
        /// <param name="iszrZmenaId">ID změny v ISZR, od které se čte; bez hodnoty se čte od včerejška</param>
        /// <returns>RosCtiZmenyResponseType - vrací odpověď služby "E28 - Zjištění aktualizovaných údajů u ekonomického subjektu"</returns>
        public static RosCtiZmenyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, long? iszrZmenaId)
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

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            #endregion

            #region Inicializace, tvoření žádosti a volání WS

            // Not initialized: the catch block always throws, so by the language's
            // definite-assignment rules every later use comes after a successful call has assigned
            // it.
            RosCtiZmenyResponseType response;
            RosCtiZmenyType request = new RosCtiZmenyType();
            IszrRosCtiZmenyService ws = new IszrRosCtiZmenyService();

            // vytvoření sekce Zadost
            request.Zadost = new RosCtiZmenyTypeZadost();

            // vytvoření objektu RosCtiZmenyData
            request.Zadost.RosCtiZmenyData = new RosCtiZmenyDataType();

            // nastavení zadaného typu hledaných údajů - Vždy v
            request.Zadost.RosCtiZmenyData.TypZmeny = TypZmenyType.V;

            // provedení čtení od zadaného ID změny
            if (iszrZmenaId != null && iszrZmenaId > 0)
            {
                // Items and ItemsElementName are parallel arrays. The element name at each
                // position tells the serializer which choice the value at the same position stands
                // for, so both must keep the same length and order. Only a value above zero
                // selects IdZmeny; null, 0 or a negative ID fall through to the timestamp branch.
                // For an ID of 500, the boxed long 500 is sent as IdZmeny.
                request.Zadost.RosCtiZmenyData.Items = new object[]
                                                           {
                                                               iszrZmenaId
                                                           };
                request.Zadost.RosCtiZmenyData.ItemsElementName = new ItemsChoiceType[]
                                                                      {
                                                                          ItemsChoiceType.IdZmeny
                                                                      };
            }
            else
            {
                // provedení čtení na základě časové značky        
                request.Zadost.RosCtiZmenyData.Items = new object[] { DataConnector.GetInstance().getServerDate().AddDays(-1) };
                // Pairs the single timestamp, the database server's date minus one day, with
                // CasZmenyOd. A run without an ID therefore asks for changes since one day before
                // the server's current moment.
                request.Zadost.RosCtiZmenyData.ItemsElementName = new ItemsChoiceType[]
                                                                      {
                                                                          ItemsChoiceType.CasZmenyOd
                                                                      };
            }

            // The purpose text is fixed for this call rather than taken from the token's
            // DuvodUcelPristupu, which the other requests in this document use.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, 
                                                                "Načtení notifikací ROS", "E28", false, ws);
            // Member-by-member copy from the shared IDM type into this service's proxy type; a
            // member not listed here is not sent.
            request.ZadostInfo = new WS.ZadostInfoIszrType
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

            // The authorized data items come from the authorization token's VycetAtributu, scoped
            // to the ROS register.
            request.AutorizaceInfo = new WS.AutorizaceType()
                                         {
                                             SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "")
                                         };
            try
            {
                response = ws.IszrRosCtiZmeny(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the proxy, and the operational log entry
                // keyed by AgendaZadostId (parsed as a Guid) receives the exception text. The
                // EGONException keeps the original as its inner exception.
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E28", ex, ws);
            }
            Common.UlozLog(request, response);

            #endregion

            #region Zpracování výsledků

            // předání odpovědi do business vrstvy
            Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            #endregion

            // Returns the proxy response itself; the operational log received its OdpovedInfo
            // unchanged.
            return response;
        }
    }
}
