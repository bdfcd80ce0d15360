/*
 * Sends one E171 read request to the ISZR AISEO service for a single person given by an aifo Guid,
 * and returns the service's response. PosliZadost checks the tokens and the aifo, then builds the
 * request from an aifo map, a fixed list of requested items, the vazaneOsobyCti flag and a header
 * copied from a shared builder. On failure it logs the request, records the error and rethrows as
 * EGONException. On success it logs request and response, and ZpracujOdpoved adds OdpovedInfo to
 * the operational log.
 */
using System;
using System.IO;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.AiseoCtiAifo2;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniAiseoCtiAifo2
    {
        /// <summary>
        /// Vytvoření zpracování "E171_AISEO_čti_Aifo"
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="aifo"></param>
        /// <returns></returns>
        public static AiseoCtiAifo2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken,
                                                            AutorizacniToken autorizacniToken, Guid aifo)
        {
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);
            // An empty Guid is treated as a missing aifo. These null checks run only after
            // ZpracovaniCommon.OverTokeny has already received the same tokens.
            if (aifo == Guid.Empty)
            {
                throw new ArgumentNullException(nameof(aifo));
            }

            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException(nameof(autorizacniToken));
            }

            //  vytvoření služby
            IszrAiseoCtiAifo2Service service = new IszrAiseoCtiAifo2Service();
            AiseoCtiAifo2ResponseType zpetnaVazbaIszr = null;


            //  vytvoření požadavku
            AiseoCtiAifo2Type requestData = new AiseoCtiAifo2Type();
            //  ZadostInfo
            requestData.ZadostInfo = new Syvafen.KZR.ISZR.AiseoCtiAifo2.ZadostInfoIszrType();
            //předvyplnění mapy aifo
            AiseoCtiAifo2.MapaAifoType mapaAifo = null;
            // mapaAifo starts as null and is passed by ref, so whatever PridejAifo leaves in it is
            // what the request carries.
            ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);
            requestData.MapaAifo = mapaAifo;

            //  autorizace
            requestData.AutorizaceInfo = new AutorizaceType();
            autorizacniToken.VycetAtributu = 0; //předvyplníme všechny
            requestData.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.AISEO);
            // This fixed, space-separated list replaces the value set on the line above, so it is
            // the SeznamUdaju the service receives.
            requestData.AutorizaceInfo.SeznamUdaju = "Aifo Prijmeni Jmeno AdresaPobytu DorucovaciAdresa DatumNarozeni MistoNarozeni DatumUmrti DatumPravniMociUmrti MistoUmrti DatovaSchrankaROB Doklad Obcanstvi ROBCti";


            //  zadost
            requestData.Zadost = new AiseoCtiAifo2TypeZadost();
            requestData.Zadost.AiseoCtiAifo2Data = new AiseoCtiAifo2TypeZadostAiseoCtiAifo2Data();
            requestData.Zadost.AiseoCtiAifo2Data.vazaneOsobyCti = true;
            // XmlSerializer writes an optional value-type element only when its matching Specified
            // flag is true, so without this flag vazaneOsobyCti would not appear in the request.
            requestData.Zadost.AiseoCtiAifo2Data.vazaneOsobyCtiSpecified = true;

            // The explicit cast throws InvalidCastException if the builder returns another type.
            // The header fields are then copied one by one into this service's own
            // ZadostInfoIszrType, replacing the empty header set earlier.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E171", false, service);
            requestData.ZadostInfo = new AiseoCtiAifo2.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };




            try
            {
                // Serialization is inside the try, so a serialization failure goes through the
                // same logging and wrapping as a failed service call.
                var serializer = new XmlSerializer(requestData.GetType());
                StringWriter writer = new StringWriter();

                serializer.Serialize(writer, requestData);
                writer.Flush();
                writer.Close();


                //  provedení dotazu
                zpetnaVazbaIszr = service.IszrAiseoCtiAifo2(requestData);
            }
            catch (Exception ex)
            {
                Syvafen.IDM.ISZR.Common.UlozLog(requestData, service);
                // AgendaZadostId must parse as a Guid. If it does not, the Guid constructor
                // throws, and that exception leaves the method instead of the EGONException.
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                    new Guid(requestData.ZadostInfo.AgendaZadostId),
                    ex.ToString());
                throw new EGONException("E171", ex, service);
            }

            // Reached only when the call returned. The log entry is written first, and then
            // ZpracujOdpoved writes through the KZR LogProvozni rather than the IDM one used on
            // failure.
            Syvafen.IDM.ISZR.Common.UlozLog(requestData, zpetnaVazbaIszr);
            ZpracujOdpoved(prihlasovaciToken, zpetnaVazbaIszr);

            return zpetnaVazbaIszr;
        }

        /// <summary>
        /// Zpracování odpovědi
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="response"></param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, AiseoCtiAifo2ResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
        }
    }
}
