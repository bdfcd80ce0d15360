/*
 * Sends one request to an ISZR web service for the list of competences of a public authority and
 * returns the raw response. PosliZadost validates its inputs, builds a shared request header
 * through Spol.VytvorZadostInfoWS, copies that header into this service's header type, fills the
 * request body and calls the service. On failure it logs the request, appends the error to the
 * existing operational log entry and throws an EGONException with code "E298". On success it logs
 * the request and response, records the response info through ZpracujOdpoved, and then returns the
 * response.
 */
using System;
using System.Web.Services.Protocols;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3;

namespace Syvafen.IDM.ISZR
{
    public static class ZpracovaniRppVypisSeznamPusobnostiOvm3
    {
        /// <summary>
        /// Throws ArgumentNullException for a null token or for a null or empty agenda or activity
        /// code; there are no other checks.
        /// </summary>
        public static RppVypisSeznamPusobnostiOvm3ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti)
        {
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }
            if (string.IsNullOrEmpty(kodAgendy))
            {
                throw new ArgumentNullException("kodAgendy");
            }
            if (string.IsNullOrEmpty(kodCinnosti))
            {
                throw new ArgumentNullException("kodCinnosti");
            }
            IszrRppVypisSeznamPusobnostiOvm3Service iszrRppVypisSeznamPusobnostiOvm3Service = new IszrRppVypisSeznamPusobnostiOvm3Service();
            RppVypisSeznamPusobnostiOvm3Type rppVypisSeznamPusobnostiOvm3;
            RppVypisSeznamPusobnostiOvm3ResponseType response;
            rppVypisSeznamPusobnostiOvm3 = new RppVypisSeznamPusobnostiOvm3Type();

            // The built header is cast and then copied field by field into the header type
            // qualified with this service's namespace, so any header field not listed in the
            // initializer is not sent.
            ZadostInfoIszrType zadostinfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.IszrInfo, "Zjištění seznamu působností OVM", "E298", false, iszrRppVypisSeznamPusobnostiOvm3Service);
            rppVypisSeznamPusobnostiOvm3.ZadostInfo = new Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3.ZadostInfoIszrType
            {
                Agenda = zadostinfo.Agenda,
                AgendaZadostId = zadostinfo.AgendaZadostId,
                AgendovaRole = zadostinfo.AgendovaRole,
                AisSpecified = zadostinfo.AisSpecified,
                Ais = zadostinfo.Ais,
                CasZadosti = zadostinfo.CasZadosti,
                DuvodUcel = zadostinfo.DuvodUcel,
                IszrZadostId = zadostinfo.IszrZadostId,
                Ovm = zadostinfo.Ovm,
                PredchoziZadostId = zadostinfo.PredchoziZadostId,
                PrioritaAis = zadostinfo.PrioritaAis,
                PrioritaAisSpecified = zadostinfo.PrioritaAisSpecified,
                Subjekt = zadostinfo.Subjekt,
                Uzivatel = zadostinfo.Uzivatel
            };


            rppVypisSeznamPusobnostiOvm3.Zadost = new RppVypisSeznamPusobnostiOvm3TypeZadost();
            rppVypisSeznamPusobnostiOvm3.Zadost.RppVypisSeznamPusobnostiOvm3Data = new RppVypisSeznamPusobnostiOvm3.RppVypisSeznamPusobnostiOvm3DataType();
            // The extended listing type is always requested, and the authority to list is the same
            // one named in the copied request header.
            rppVypisSeznamPusobnostiOvm3.Zadost.RppVypisSeznamPusobnostiOvm3Data.TypVypisu = TypVypisuSeznamuPusobnostiOvmType.ROZSIRENY;
            rppVypisSeznamPusobnostiOvm3.Zadost.RppVypisSeznamPusobnostiOvm3Data.IdentifikatorOvm = rppVypisSeznamPusobnostiOvm3.ZadostInfo.Ovm;

            // AutorizaceInfo is set only when the service URL contains this host; for any other
            // URL it stays unset.
            if (iszrRppVypisSeznamPusobnostiOvm3Service.Url.Contains("egon.gov.cz"))
            {
                // v produkci od OVM přidáme konkrétní informace
                rppVypisSeznamPusobnostiOvm3.AutorizaceInfo = new RppVypisSeznamPusobnostiOvm3.AutorizaceType
                {
                    SeznamUdaju = "OrganVerejneMoci, Agenda, AgendovaRole"
                };
            }

            try
            {
                response = iszrRppVypisSeznamPusobnostiOvm3Service.IszrRppVypisSeznamPusobnostiOvm3(rppVypisSeznamPusobnostiOvm3);
            }
            catch (Exception ex)
            {
                Common.UlozLog(rppVypisSeznamPusobnostiOvm3, iszrRppVypisSeznamPusobnostiOvm3Service);
                // AgendaZadostId must parse as a Guid, otherwise the Guid constructor throws a
                // FormatException here instead of the EGONException below.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(rppVypisSeznamPusobnostiOvm3.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E298", ex, iszrRppVypisSeznamPusobnostiOvm3Service);
            }

            Common.UlozLog(rppVypisSeznamPusobnostiOvm3, response);
            ZpracujOdpoved(prihlasovaciToken, response);
            return response;


        }
        /// <summary>
        /// Only appends the response's OdpovedInfo to the existing operational log entry; the
        /// listing in the response body is not read here.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisSeznamPusobnostiOvm3ResponseType response)
        {


            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
