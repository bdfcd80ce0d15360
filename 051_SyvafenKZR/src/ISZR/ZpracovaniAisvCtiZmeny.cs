using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.AisvCtiZmeny;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující zpracování zadosti AISV E317 - Načtení notifikací AISV pro agendu ROB
    /// Služba umožňuje volajícímu systému načíst a vypsat informace ze změnového seznamu AISV. Data jsou volajícímu systému vrácena vždy pro jedinou agendu volajícího systému.
    /// </summary>
    public static class ZpracovaniAisvCtiZmeny
    {
        /// <summary>
        /// Provede zaslání regitrační událostí dle autorizačního tokenu pro registr ROB
        /// Podporuje pouze parametry casOd, casDo a includeMetadata - ostatní parametry jsou nastaveny automaticky
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený (pro systém: IsProvedenOverProperty, pro uživatele: IsProvedenOverFormular), platný (ExpirationTime), z aplikace systému (IsPovazovanZaAplikace)</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="casOd">horní časová mez - od kdy je požadováno číst změny (max 35 dnů dozadu)</param>
        /// <param name="casDo">dolní časová mez - do kdy je požadováno číst změny (max současnost)</param>
        /// <param name="includeMetadata">zapínač, zda výpis v odpovědi (data) má obsahovat i metadata - DEFAULT=false</param>
        /// <returns>struktura AisvCtiZmenyResponseType - seznam notifikací o změnách od Vámi posledně načteného záznamu</returns>
        public static AisvCtiZmenyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, DateTime? casOd = null, DateTime? casDo = null, bool includeMetadata = false)
        {
            // Both tokens are checked for null before OverTokeny, so a missing token fails with
            // ArgumentNullException and not with an error from inside the check.
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);
            // The register is checked only after OverTokeny has validated the tokens. Any register
            // other than ROB is refused, because the fixed values below (Pagenda, Pais, IdTyp) are
            // set for ROB only.
            if (autorizacniToken.Registr != enRegistr.ROB) { throw new ArgumentException("Služba E317 je v této implementaci podporována pouze pro registr ROB", "autorizacniToken"); }

            AisvCtiZmenyResponseType response;

            // The same iszr instance is passed to VytvorZadostInfoWS, to the error log and to
            // EGONException, so the header, the log and the exception all refer to one service
            // call.
            AisvCtiZmenyType request = new AisvCtiZmenyType();
            IszrAisvCtiZmenyService iszr = new IszrAisvCtiZmenyService();

            #region Vyplneni hlavniho requestu

            request.Zadost = new AisvCtiZmenyTypeZadost();

            // povinna zadost
            request.Zadost.AisvCtiZmenyData = new AisvCtiZmenyDataType();
            // Pagenda also drives the RPP code lookup below. Substring(1) turns "A101" into "101",
            // so changing this value changes which codes are looked up.
            request.Zadost.AisvCtiZmenyData.Pagenda = "A101"; //pro ROB
            request.Zadost.AisvCtiZmenyData.Pais = 1192;
            request.Zadost.AisvCtiZmenyData.IdTyp = IdTypType.AIFO;

            // casova omezeni
            if (casOd.HasValue)
            {
                // XmlSerializer leaves out a value-type field unless its matching Specified flag
                // is true. Without the flag the time bound would not be sent at all.
                request.Zadost.AisvCtiZmenyData.CasOd = casOd.Value;
                request.Zadost.AisvCtiZmenyData.CasOdSpecified = true;
            }
            if (casDo.HasValue)
            {
                // When casDo is null, no upper bound is sent and the service applies its own
                // default.
                request.Zadost.AisvCtiZmenyData.CasDo = casDo.Value;
                request.Zadost.AisvCtiZmenyData.CasDoSpecified = true;
            }

            // metadata
            if (includeMetadata)
            {
                // pokud je includeMetadata nastaveno na true, nastavime parametry pro vrácení metadat
                request.Zadost.AisvCtiZmenyData.idz = true;
                // Each metadata field has to be set together with its Specified flag. A value set
                // without its flag is not serialized.
                request.Zadost.AisvCtiZmenyData.idzSpecified = true;

                request.Zadost.AisvCtiZmenyData.dcz = true;
                request.Zadost.AisvCtiZmenyData.dczSpecified = true;

                request.Zadost.AisvCtiZmenyData.idzPais = true;
                request.Zadost.AisvCtiZmenyData.idzPaisSpecified = true;

                request.Zadost.AisvCtiZmenyData.dczPais = true;
                request.Zadost.AisvCtiZmenyData.dczPaisSpecified = true;

                request.Zadost.AisvCtiZmenyData.zu = true;
                request.Zadost.AisvCtiZmenyData.zuSpecified = true;
            }
            #endregion

            #region universalni hlavicky IszrType
            // zadostInfo
            string seznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            // Naparsujeme kody RPP pro A101 z autorizacniToken.VycetAtributu (DejAutorizaceInfo)
            string skupinaUdaju = ZiskejKodyRPP(seznamUdaju, request.Zadost.AisvCtiZmenyData.Pagenda.Substring(1)); // parsujeme separatorem mezery

            // SeznamUdajuKodRpp may be an empty string when the lookup fails or finds nothing. The
            // request is still sent in that case.
            request.AutorizaceInfo = new AutorizaceType()
            {
                SeznamUdajuKodRpp = skupinaUdaju
            };

            // The cast assumes VytvorZadostInfoWS returns Syvafen.IDM.ISZR.ZadostInfoIszrType; any
            // other type throws InvalidCastException. The fields are then copied one by one
            // because the proxy type of this service is a separate class.
            var zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, "Načtení notifikací AISV pro ROB", "E317", false, iszr);
            //gettea a settea v typu bohuzel chybi....obejdu to... *.xsd to podporovat....
            request.ZadostInfo = new ZadostInfoIszrType()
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
                Uzivatel = zadostInfoTemp.Uzivatel
            };
            #endregion

            try
            {
                // Logging happens only after this call returns. A failed call takes the catch
                // branch and never reaches the success logging.
                response = iszr.IszrAisvCtiZmeny(request);
            }
            catch (Exception ex)
            {
                // On failure the request is logged together with the service object, because there
                // is no response. AgendaZadostId must parse as a Guid; otherwise new Guid throws
                // FormatException before EGONException is raised.
                Syvafen.IDM.ISZR.Common.UlozLog(request, iszr);
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                // The original exception is wrapped with the service code and the service
                // instance, so callers receive EGONException and not the SOAP exception.
                throw new EGONException("E317", ex, iszr);
            }

            Syvafen.IDM.ISZR.Common.UlozLog(request, response);
            // The operational log is completed from the reply header only for a successful call.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }

        /// <summary>
        /// Metoda zajistí načtení seznamu kódů RPP pro dané údaje
        /// </summary>
        /// <param name="seznamUdaju">Řetězec obsahující seznam požadovaných údajů pro načtení z RPP</param>
        /// <param name="kodAgendy">Parametr určitý kód agenda z formátu A101</param>
        /// <param name="skupinaUdaju">Parametr určující skupinu údajů</param>
        /// <param name="separator">Parametr určující oddělovač pro údaje</param>
        /// <returns>Stringový seznam požadovaných údajů KodRPP od sebe oddělených daným separatorem</returns>
        private static string ZiskejKodyRPP(string seznamUdaju, string kodAgendy, int skupinaUdaju = 1, string separator = " ")
        {
            // Every exception from the database step is swallowed and an empty string is returned,
            // so a database outage does not stop the notification request.
            try
            {
                //Načteme seznam údajů z databáze dle parametrů
                var connector = Syvafen.Core.Data.DataConnector.GetInstance(SQLConfig.enUloziste.SQL_IDMIsdp);
                var cmd = connector.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                cmd.CommandText = "dbo.kzr_rob_ziskej_kod_rpp"; //název uložené procedury
                // A null list of data items is sent to the procedure as an empty string.
                cmd.Parameters.Add("@seznamUdaju", System.Data.OleDb.OleDbType.VarChar).Value = seznamUdaju ?? string.Empty;
                // The fallback "101" equals what Pagenda.Substring(1) gives for "A101".
                cmd.Parameters.Add("@kodAgendy", System.Data.OleDb.OleDbType.VarChar).Value = kodAgendy ?? "101";
                cmd.Parameters.Add("@skupinaUdaju", System.Data.OleDb.OleDbType.Integer).Value = skupinaUdaju;

                var table = connector.GetData(cmd);

                //Iterace nad jednotlivými údaji ze seznamu a jejich zpracování do stringového výčtu s uvedeným separátorem
                if (table != null && table.Rows.Count > 0)
                {
                    var kodyRPP = new List<string>();
                    foreach (System.Data.DataRow row in table.Rows)
                    {
                        // A DBNull value becomes an empty string through ToString and is skipped.
                        // A missing KodRPP column throws, is caught below, and the result is an
                        // empty string.
                        var kodRpp = row["KodRPP"]?.ToString();
                        if (!string.IsNullOrEmpty(kodRpp))
                        {
                            kodyRPP.Add(kodRpp);
                        }
                    }
                    // Example: rows "X", "Y" and DBNull, with the default separator, give "X Y".
                    return string.Join(separator, kodyRPP);
                }

                // A null table and a table with no rows both give an empty string, the same as a
                // failure.
                return string.Empty;
            }
            catch (Exception)
            {
                //Chyba při zpracování DB dotazu -> Zkusíme předat požadované údaje dále prázdné
                return string.Empty;
            }
        }


        /// <summary>
        /// DEPRECATED: Použijte metodu PosliZadost(prihlasovaciToken, autorizacniToken, casOd, casDo)
        /// INFO: Vzhledem k nemožnosti načtení konkrétní notifikace pomocí AISV E317 byla tato metoda upravena
        /// </summary>
        /// <param name="prihlasovaciToken">prihlasovaciToken ověřený (pro systém: IsProvedenOverProperty, pro uživatele: IsProvedenOverFormular), platný (ExpirationTime), z aplikace systému (IsPovazovanZaAplikace)</param>
        /// <param name="autorizacniToken">autorizacniToken vytvořený IdmAuthenticationFacade.GetAutorizacniToken</param>
        /// <param name="iszrZmenaId">DEPRECATED: S ohledem na nové řešení tento parametr nepoužíváme -> je ignorován</param>
        /// <param name="datumOd">horní časová mez - od kdy je požadováno číst změny (max 35 dnů dozadu)</param>
        /// <param name="datumDo">dolní časová mez - do kdy je požadováno číst změny (max současnost)</param>
        /// <returns>struktura AisvCtiZmenyResponseType - seznam notifikací o změnách od Vámi posledně načteného záznamu</returns>
        [Obsolete("Použijte PosliZadost(prihlasovaciToken, autorizacniToken, casOd, casDo) - parametr iszrZmenaId je ignorován")]
        public static AisvCtiZmenyResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, long? iszrZmenaId, DateTime? datumOd = null, DateTime? datumDo = null)
        {
            // využijeme existující implementaci
            return PosliZadost(prihlasovaciToken, autorizacniToken, datumOd, datumDo, false);
        }
    }
}
