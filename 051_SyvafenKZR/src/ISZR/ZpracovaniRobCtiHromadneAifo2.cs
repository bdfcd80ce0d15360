/*
 * Sends one bulk E277 read request to the ISZR service for a list of AIFO identifiers. After
 * checking the tokens and the list, it adds each AIFO to a shared map through
 * ZpracovaniCommon.PridejAifo. It then attaches authorization data and request info copied from
 * the common ZadostInfo object, and calls the service. A failed call logs the request, notes the
 * error against the request's AgendaZadostId and throws EGONException; a successful one logs the
 * exchange and adds the response info to the operational log.
 */
using System;
using System.Collections.Generic;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.RobCtiHromadneAifo2;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Data;
using Common = Syvafen.IDM.ISZR.Common;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Keeps no state: each call builds its own message, map and service proxy.
    /// </summary>
    public static class ZpracovaniRobCtiHromadneAifo2
    {
        public static RobCtiHromadneAifo2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, List<Guid> seznamAifo)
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

            // Kontrola seznamu AIFO
            if (seznamAifo == null || seznamAifo.Count == 0)
            {
                // An empty list is rejected with the same ArgumentNullException as a null one, so
                // callers cannot tell the two cases apart by exception type.
                throw new ArgumentNullException("seznamAifo");
            }

            // Vytvoření zprávy
            RobCtiHromadneAifo2.MapaAifoType mapaAifo = null;
            RobCtiHromadneAifo2ResponseType response;
            RobCtiHromadneAifo2Type zprava = new RobCtiHromadneAifo2Type();
            
            // The return value of PridejAifo is discarded here, so the identifiers reach the
            // message only through the map filled by reference.
            foreach (var aifo in seznamAifo)
            {
                ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);
            }

            var iszr = new IszrRobCtiHromadneAifo2Service();
            zprava.Zadost = new RobCtiHromadneAifo2TypeZadost();
            zprava.Zadost.RobCtiHromadneAifo2Data = new RobCtiHromadneAifoDataType();

            // Nastavení AutorizaceInfo
            zprava.AutorizaceInfo = new AutorizaceType();
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            // This must follow the loop, because PridejAifo may replace the map reference, and
            // only the final reference holds every added AIFO.
            zprava.MapaAifo = mapaAifo;

            // Po nastavení všeho, aby se všechny vlastnoti předaly správně v logu, nebo při chybovém hlášení
            var zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, "Zpracování notifikací ROB", "E277", false, iszr);
            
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
                // Only the service call is inside the try; the catch always throws, so response is
                // assigned whenever the code after the try runs.
                response = iszr.IszrRobCtiHromadneAifo2(zprava);
            }
            catch (Exception ex)
            {
                // Zpráva
                Common.UlozLog(zprava, iszr);
                // Poznámka do logu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());
                // Vyhození výjimky
                throw new EGONException("E277", ex, iszr);
            }
            // Kniha komunikací je až po dokončení, aby byly odchytnuty i handlerem chyby s pripadnou odpovedi
            Common.UlozLog(zprava, response);
            // Zpracování odpovědi
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
            // The response is returned only after the operational log has been updated with its
            // OdpovedInfo.
            return response;
        }
    }
}
