using System;
using System.IO;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.AiseoZtotozneni;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Komunikace s ISZR v rámci služby Aiseo Ztotožnění pro KZR
    /// </summary>
    public static class ZpracovaniAiseoZtotozneni
    {
        /// <summary>
        /// Pošle požadavek na ztotožnění na ISZR
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="prijmeni"></param>
        /// <param name="jmeno"></param>
        /// <param name="datumNar"></param>
        /// <param name="rodneCislo"></param>
        public static AiseoZtotozneniResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, 
            AutorizacniToken autorizacniToken, string prijmeni, string jmeno, DateTime datumNar, string rodneCislo)
        {
            // The authorization token is required here and is passed to the check below together
            // with the login token.
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }
            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            // Both the login token and the authorization token are checked; the authorization
            // token is then used for the request info.
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // webová služba OVM
            var request = new IszrAiseoZtotozneniService();

            var response = (AiseoZtotozneniResponseType)null;

            // data pro požadavek
            var requestType = new AiseoZtotozneniType();

            // Autorizační info
            requestType.AutorizaceInfo = new AutorizaceType();

            // Uvedeny jsou pouze ty atributy, které nejsou v nastavení serveru
            requestType.AutorizaceInfo.SeznamUdaju = "Aifo Prijmeni Jmeno AdresaPobytu DorucovaciAdresa DatumNarozeni MistoNarozeni DatumUmrti DatumPravniMociUmrti MistoUmrti DatovaSchrankaROB Doklad Obcanstvi ROBCti";

            // Znepřístupnění logu
            requestType.Zadost = new AiseoZtotozneniTypeZadost();
            // Asks the hub to make its log of this identity match inaccessible.
            requestType.Zadost.AiseoZtotozneniData = new AiseoZtotozneniTypeZadostAiseoZtotozneniData();

            requestType.Zadost.AiseoZtotozneniData.znepristupniLog = true;



            // Jméno ztotožňované osoby
            requestType.Zadost.AiseoZtotozneniData.Jmeno = jmeno;

            // Příjmení ztotožňované osoby
            requestType.Zadost.AiseoZtotozneniData.Prijmeni = prijmeni;

            // datum narození
            requestType.Zadost.AiseoZtotozneniData.DatumNarozeniSpecified = true;
            // The birth date is always sent, because the parameter is a non-nullable DateTime.
            requestType.Zadost.AiseoZtotozneniData.DatumNarozeni = datumNar;
            
            // Rodné číslo, pokud zadáno
            requestType.Zadost.AiseoZtotozneniData.RC = rodneCislo;
                        
            // přidáme informace o žádosti: příznak AIS, agenda, agendová role, počáteční čas zpracování, žádající OVM, uživatel
            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken,
                autorizacniToken.DuvodUcelPristupu, "E158", false, request);
            // The shared request info is copied into this service's own generated type, the same
            // way as in the other services.
            requestType.ZadostInfo = new AiseoZtotozneni.ZadostInfoIszrType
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

            try
            {
                // serializace požadavku
                System.Xml.Serialization.XmlSerializer serializer = new System.Xml.Serialization.XmlSerializer(requestType.GetType());

                // The serialized text is never read; only serializer errors can come out of this
                // step, and they fall into the catch below.
                StringWriter writer = new StringWriter();
                serializer.Serialize(writer, requestType);
                writer.Flush();
                writer.Close();

                // Požadavek je odeslán na ISZR
                response = request.IszrAiseoZtotozneni(requestType);
                // Only the first person returned is mapped, and only when the hub returned at
                // least one. Aifo.Value is expected to be present on that person.
                if (response.RobOdpoved != null && response.RobOdpoved.RobCtiHromadneAifoDataResponse != null && response.RobOdpoved.RobCtiHromadneAifoDataResponse.Osoba != null && response.RobOdpoved.RobCtiHromadneAifoDataResponse.Osoba.Length > 0)
                {
                    // metoda si sama mapuje AIFO pokud byly v AIFOMAP
                    Guid aifo = ZpracovaniCommon.DejAifo(response.MapaAifo, response.RobOdpoved.RobCtiHromadneAifoDataResponse.Osoba[0].Aifo.Value);
                }
            }
            catch (Exception ex)
            {
                // Any failure, including one raised by the AIFO mapping, is logged against
                // AgendaZadostId and rethrown as E158.
                Common.UlozLog(requestType, request);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(requestType.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E158", ex, request);
            }

            Common.UlozLog(requestType, response);
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Appends the hub's response info to the log entry opened for this request.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, AiseoZtotozneniResponseType response)
        {
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }


    }
}
