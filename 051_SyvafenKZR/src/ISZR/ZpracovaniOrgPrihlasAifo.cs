/*
 * Sends a single-identifier request under code E45, with the same validation, mapping,
 * request-info copy and logging steps as the other per-operation senders. After a successful
 * response it also makes sure the token's agenda is registered with the ROB scheduler for the
 * login token's AIS code. If the service call throws, the error is logged and rethrown as
 * EGONException, and the scheduler step never runs.
 */
using Syvafen.KZR.ISZR.OrgPrihlasAifo;
using System;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.ISZR;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniOrgPrihlasAifo
    {
        public static OrgPrihlasAifoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, Guid aifo)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (aifo == Guid.Empty)
                throw new ArgumentNullException("aifo");

            IszrOrgPrihlasAifoService iszrWebService = new IszrOrgPrihlasAifoService();

            OrgPrihlasAifoResponseType response;

            OrgPrihlasAifoType service= new OrgPrihlasAifoType();

            OrgPrihlasAifo.MapaAifoType mapaAifo = null;

            // The helper fills mapaAifo through the ref parameter, and the message carries
            // whatever map it leaves behind.
            ZpracovaniCommon.PridejAifo(prihlasovaciToken, autorizacniToken, ref mapaAifo, aifo);

                service.MapaAifo  = mapaAifo;

            // The result is copied into the service-specific ZadostInfoIszrType below, because the
            // two namespaces declare different types with the same fields.
            IDM.ISZR.ZadostInfoIszrType zadostInfo = (IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E45", false, iszrWebService);

            service.ZadostInfo = new OrgPrihlasAifo.ZadostInfoIszrType 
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
                response = iszrWebService.IszrOrgPrihlasAifo(service);
            }
            catch (Exception ex)
            {
                Common.UlozLog(service,iszrWebService);

                // AgendaZadostId is parsed as a Guid to find the operational log entry that the
                // error text is added to.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(service.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E45", ex, iszrWebService);
            } 

            Common.UlozLog(service,response);

            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            // Called only after the response has been logged, so a failure here does not undo the
            // logging. Any exception other than NoSchedulerException still reaches the caller,
            // even though the service call succeeded.
            pridejAgenduProScheduler(prihlasovaciToken, autorizacniToken);

            return response;
        }

        /// <summary> 
        /// Pokud daná služba běží v prostřední Scheduleru a nemá danou agendu. Tak se tato agenda přidá.
        /// </summary>
        /// <param name="autorizacniToken">autorizacni token</param>
        /// <param name="prihlasovaciToken">prihlasovaci token</param>
        private static void pridejAgenduProScheduler(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
        {
            // Only NoSchedulerException is swallowed. Failures from the agenda scan or from Ulozit
            // propagate.
            try
            {
                // Starts as true, so an empty agenda list leads to a new agenda being added.
                bool pridat = true; // Implicitně přidej novou agendu

                // The scheduler is looked up by the login token's AIS code for the ROB registry.
                IDM.Business.Scheduler scheduler = new IDM.Business.Scheduler(prihlasovaciToken.KodAis, enRegistr.ROB);

                // Linear scan by agenda code. The first match clears the flag and stops the loop,
                // so an existing agenda is never duplicated.
                foreach (IDM.Business.SchedulerAgenda agenda in scheduler.SchedulerAgendaSeznam)
                {
                    if (agenda.KodAgenda == autorizacniToken.KodAgenda)
                    {
                        pridat = false;
                        break;
                    }
                }

                if (pridat)
                {
                    // The new agenda is bound to the loaded scheduler. It takes both the agenda
                    // code and the activity code from the authorization token, and Ulozit persists
                    // it.
                    IDM.Business.SchedulerAgenda agenda = new IDM.Business.SchedulerAgenda(scheduler);
                    agenda.KodAgenda = autorizacniToken.KodAgenda;
                    agenda.KodCinnosti = autorizacniToken.KodCinnosti;
                    agenda.Ulozit();
                }
            }
            catch (Core.Exceptions.NoSchedulerException){ } // Netrapí, pokud Scheduler nemá ve svých zájmech danou agendu.
        }

    }

}
