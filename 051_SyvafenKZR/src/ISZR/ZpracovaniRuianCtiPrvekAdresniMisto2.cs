/*
 * Reads one RUIAN address place by its code through the second variant of the service, code E250a,
 * and returns the raw response. The token checks, positive-code check and full PozadovaneUdaje
 * tree match the single-address read in ZpracovaniRuianCtiPrvekAdresniMisto. ZadostInfo comes from
 * Spol.VytvorZadostInfoWS with the token's access purpose and is copied into the proxy type.
 * Failures are logged and wrapped in EGONException. On success, ZpracujOdpoved converts the
 * response status into the shared IDM types before writing it to the operational log.
 */
using System;
using System.Web.Services.Protocols;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;
using WS = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující volání služby ISZR.
    /// </summary>
    public static class ZpracovaniRuianCtiPrvekAdresniMisto2
    {
        /// <summary>
        /// Zajišťuje volání služby.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token uživatele</param>
        /// <param name="autorizacniToken">Autorizační token žádosti</param>
        /// <param name="kodAdresniMisto">Kod adresního místa</param>
        /// <returns>RuianCtiPrvekAdresniMisto2ResponseType - vrací záznam s odpovědí služby RuianCtiPrvekAdresniMisto2</returns>
        public static RuianCtiPrvekAdresniMisto2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int kodAdresniMisto)
        {
            #region Kontrola zadaných parametrů

            // Null checks run before ZpracovaniCommon.OverTokeny, which therefore only sees
            // non-null tokens.
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // A code of zero or below is rejected with ArgumentNullException naming
            // kodAdresniMisto. Any positive int is accepted and sent as is.
            if (kodAdresniMisto <= 0)
            {
                throw new ArgumentNullException("kodAdresniMisto");
            }

            #endregion

            #region Inicializace, tvoření žádosti a volání WS

            // The proxy exists before the request because VytvorZadostInfoWS and the failure
            // path's EGONException both receive it.
            IszrRuianCtiPrvekAdresniMisto2Service ws = new IszrRuianCtiPrvekAdresniMisto2Service();
            RuianCtiPrvekAdresniMisto2ResponseType response = null;

            // vytvoření objektu žádosti
            RuianCtiPrvekAdresniMisto2Type request = new RuianCtiPrvekAdresniMisto2Type();

            // vytvoření sekce Zadost
            request.Zadost = new RuianCtiPrvekAdresniMisto2TypeZadost();

            // vytvoření objektu RuianCtiPrvekAdresniMistoData
            request.Zadost.RuianCtiPrvekAdresniMisto2Data = new CtiAdresniMistoDotazType()
            {
                Kod = kodAdresniMisto
            };

            // Each level's VsechnyInformaceSpecified flag must be true alongside VsechnyInformace;
            // with XmlSerializer a value whose Specified flag is false is left out of the message.
            // Dropping a flag therefore silently stops asking for that level.
            request.Zadost.RuianCtiPrvekAdresniMisto2Data.PozadovaneUdaje = new AdresniMistoPolozkyType()
            {
                VsechnyInformace = true,
                VsechnyInformaceSpecified = true,
                StavebniObjekt = new StavebniObjektPolozkyBaseType()
                {
                    VsechnyInformace = true,
                    VsechnyInformaceSpecified = true,
                    CastObce = new CastObcePolozkyBaseType()
                    {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true,
                        Obec = new ObecPolozkyBaseType()
                        {
                            VsechnyInformace = true,
                            VsechnyInformaceSpecified = true,
                            Okres = new OkresPolozkyBaseType()
                            {
                                VsechnyInformace = true,
                                VsechnyInformaceSpecified = true,
                            }
                        }
                    },
                    Momc = new MomcPolozkyBaseType()
                    {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true,
                    }
                },
                Ulice = new UlicePolozkyBaseType()
                {
                    VsechnyInformace = true,
                    VsechnyInformaceSpecified = true,
                }
            };

            // vytvoření sekce ZadostInfo
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                                                prihlasovaciToken, autorizacniToken,
                                                autorizacniToken.DuvodUcelPristupu, "E250a", false, ws);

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
                // Any exception from the call lands in the catch below, not just SOAP faults.
                response = ws.IszrRuianCtiPrvekAdresniMisto2(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the proxy, and the operational log entry
                // keyed by AgendaZadostId (parsed as a Guid) receives the exception text. The
                // EGONException tagged E250a then keeps the original as its inner exception.
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E250a", ex, ws);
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
        /// Zpracuje výslednou odpověď
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlášení usera</param>
        /// <param name="response">Odpověď</param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RuianCtiPrvekAdresniMisto2ResponseType response)
        {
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
                    // The enum cast converts by underlying numeric value, so the proxy enum and
                    // the IDM enum must keep the same numbering for a sub-code to keep its
                    // meaning.
                    newStatus.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)detail.VysledekSubKod;
                    newStatus.VysledekPopis = detail.VysledekPopis;
                    index++;
                    detailReturn[index] = newStatus;
                }
            }
            // The top-level result code goes through the same by-value enum conversion as the
            // detail sub-codes.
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

            // Only the converted copy is logged; the caller of PosliZadost still gets the proxy
            // response.
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, odpoved, false);
        }
    }
}
