/*
 * Reads one RUIAN address place by its code through service code E35a and returns the raw
 * response. After the token checks and a positive-code check, the request asks for every available
 * item of the address place and of each nested element listed under it. ZadostInfo is filled from
 * Spol.VytvorZadostInfoWS using the token's access purpose, and then the service is called.
 * Failures are logged and wrapped in EGONException; on success ZpracujOdpoved hands the response's
 * OdpovedInfo unchanged to the operational log.
 */
using System;
using System.Web.Services.Protocols;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto;
using WS = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující volání služby ISZR.
    /// </summary>
    public static class ZpracovaniRuianCtiPrvekAdresniMisto
    {
        /// <summary>
        /// Zajišťuje volání služby.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token uživatele</param>
        /// <param name="autorizacniToken">Autorizační token žádosti</param>
        /// <param name="kodAdresniMisto">Kod adresního místa</param>
        /// <returns>RuianCtiPrvekAdresniMistoResponseType - vrací záznam s odpovědí služby RuianCtiPrvekAdresniMisto</returns>
        public static RuianCtiPrvekAdresniMistoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int kodAdresniMisto)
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
            IszrRuianCtiPrvekAdresniMistoService ws = new IszrRuianCtiPrvekAdresniMistoService();
            RuianCtiPrvekAdresniMistoResponseType response = null;

            // vytvoření objektu žádosti
            RuianCtiPrvekAdresniMistoType request = new RuianCtiPrvekAdresniMistoType();

            // vytvoření sekce Zadost
            request.Zadost = new RuianCtiPrvekAdresniMistoTypeZadost();

            // vytvoření objektu RuianCtiPrvekAdresniMistoData
            request.Zadost.RuianCtiPrvekAdresniMistoData = new CtiAdresniMistoDotazType()
            {
                Kod = kodAdresniMisto
            };

            // Every level sets VsechnyInformace together with its VsechnyInformaceSpecified flag.
            // With XmlSerializer, a value whose Specified flag is false is left out of the
            // message, so dropping a flag silently stops asking for that level. The tree asks for
            // everything on the address place, its StavebniObjekt with CastObce, Obec and Okres
            // beneath it, Momc, and Ulice.
            request.Zadost.RuianCtiPrvekAdresniMistoData.PozadovaneUdaje = new AdresniMistoPolozkyType()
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
                                                autorizacniToken.DuvodUcelPristupu, "E35a", false, ws);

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
                response = ws.IszrRuianCtiPrvekAdresniMisto(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged with the proxy, and the operational log entry
                // keyed by AgendaZadostId (parsed as a Guid) receives the exception text. The
                // EGONException tagged E35a then keeps the original as its inner exception.
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E35a", ex, ws);
            }
            Common.UlozLog(request, response);

            #endregion

            #region Zpracování výsledků

            // Runs only after a successful call, once the request and its response have been
            // logged.
            ZpracujOdpoved(prihlasovaciToken, response);

            #endregion

            return response;
        }

        /// <summary>
        /// Zpracuje výslednou odpověď
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlášení usera</param>
        /// <param name="response">Odpověď</param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RuianCtiPrvekAdresniMistoResponseType response)
        {
            // Passes the proxy's OdpovedInfo directly, without the status conversion that
            // ZpracovaniRuianCtiPrvekAdresniMisto2 performs; response and its OdpovedInfo are
            // dereferenced here without a null check.
            Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
