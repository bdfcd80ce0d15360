using System;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.RobCtiAifo2;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;
using Common = Syvafen.IDM.ISZR.Common;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující zpracování žádsoti AIFO.
    /// Typ zprávy: RobCtiAifo2 (E276)
    /// </summary>
    public static class ZpracovaniRobCtiAifo2
    {
        /// <summary>
        /// Odešle žádost AIFO.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="aifo">AIFO ID vyžadované osoby.</param>
        /// <returns>Objekt odpovědi RobCtiAifo2ResponseType.</returns>
        public static RobCtiAifo2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo)
        {
            // Kontrola vstupů
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }
                        
            // Kontrola tokenů ještě v metodě, protože možná nepůjde přes NovaZadost
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // Kontrola aifo
            if (aifo == Guid.Empty)
            {
                // An empty Guid is rejected, so a real identifier is always sent.
                throw new ArgumentNullException("aifo");
            }
            
            // Vytvoření zprávy
            IszrRobCtiAifo2Service iszr = new IszrRobCtiAifo2Service();
            RobCtiAifo2ResponseType response = null;
            RobCtiAifo2Type zprava = new RobCtiAifo2Type();
            RobCtiAifo2.MapaAifoType mapaAifo = null;

            zprava.Zadost = new RobCtiAifo2TypeZadost();

            // Nastavení 
            zprava.Zadost.RobCtiAifo2Data = new RobCtiAifoDataType();
            zprava.Zadost.RobCtiAifo2Data.Aifo = new RobCtiAifo2.LokalniAifoType();
            // PridejAifo adds the identifier to mapaAifo and returns its local value for the
            // request. The map must be attached as well, or the local value could not be resolved.
            zprava.Zadost.RobCtiAifo2Data.Aifo.Value =  ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);
            zprava.MapaAifo = mapaAifo;

            // Nastavení AutorizaceInfo
            zprava.AutorizaceInfo = new AutorizaceType();
            // The data list is built from VycetAtributu as it stands at this point.
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            // Pro jistotu nastavit pevně attributy, i když to v aktuální verzi nebude brát v potaz
            autorizacniToken.VycetAtributu = 417779;

            // Po nastavení všeho, aby se všechny vlastnoti předaly správně v logu, nebo při chybovém hlášení
            var zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E276", false, iszr);
            
            // Konverze typu
            zprava.ZadostInfo = new ZadostInfoIszrType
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

            // Komunikace
            try
            {
                // On failure, the request is logged with the proxy, the operating log entry is
                // annotated through AgendaZadostId, and the error is rethrown as EGONException.
                response = iszr.IszrRobCtiAifo2(zprava);
            }
            catch(Exception ex)
            {
                // Zpráva
                Common.UlozLog(zprava, iszr);
                // Poznámka do logu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());
                // Vyhození výjimky
                throw new EGONException("E276", ex, iszr);
            }

            // Kniha komunikací je až po dokončení, aby byly odchytnuty i handlerem chyby s pripadnou odpovedi
            Common.UlozLog(zprava, response);

            // Zpracování odpovědi
            ZpracujOdpoved(prihlasovaciToken, response);

            // The response is returned after it is logged and the operating log is updated. The
            // stored person data is not changed here.
            return response;
        }

        #region Zpracování odpovědi

        /// <summary>
        /// Zpracuje odpověd služby.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="response">Odpověď služby.</param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RobCtiAifo2ResponseType response)
        {
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
        }

        #endregion
    }
}
