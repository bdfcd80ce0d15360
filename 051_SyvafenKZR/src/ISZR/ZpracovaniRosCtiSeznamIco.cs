/*
 * Reads ROS records for a list of IČ values in one ISZR call. PosliZadost checks the tokens and
 * the list, then builds a RosCtiSeznamIcoType with every number and NacistProvozniUdaje set, and
 * adds metadata from Spol.VytvorZadostInfoWS. It logs the call the same way as the other ROS
 * classes, under the code "E29".
 */
using System;
using System.Collections.Generic;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRosCtiSeznamIco
    {
        /// <summary>
        /// The checks run in order: null tokens, then OverTokeny, then the list, and then each
        /// value.
        /// </summary>
        public static RosCtiSeznamIcoResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, List<int> seznamIco)
        {  
            if(prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");
            
            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (seznamIco == null || seznamIco.Count == 0)
                throw new ArgumentNullException("seznamIco");

            if (seznamIco != null && seznamIco.Count > 0)
            {
                // Every value must lie in 1..99999999; 0 or 100000000 throws
                // ArgumentOutOfRangeException, and the first bad value stops the method before any
                // request is built.
                foreach (int i in seznamIco)
                {
                    if (i < 1)
                        throw new ArgumentOutOfRangeException("seznamIco", "Seznam IČ obsahuje IČ s hodnotu menší než 1");

                    if (i > 99999999)
                        throw new ArgumentOutOfRangeException("seznamIco", "Seznam IČ obsahuje IČ s hodnotu větší než 99999999");
                }
            }

            IszrRosCtiSeznamIcoService iszrWebService = new IszrRosCtiSeznamIcoService();
            RosCtiSeznamIcoResponseType response = null;

            RosCtiSeznamIcoType request = new RosCtiSeznamIcoType();
            request.Zadost = new RosCtiSeznamIcoTypeZadost();
            request.Zadost.RosCtiSeznamIcoData = new RosCtiSeznamIcoDataType();
            // ToArray copies the list in order, so later changes to seznamIco do not reach the
            // request.
            request.Zadost.RosCtiSeznamIcoData.Ico = seznamIco.ToArray();
            request.Zadost.RosCtiSeznamIcoData.NacistProvozniUdaje = true;

            request.AutorizaceInfo = new AutorizaceType();
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E29", false, iszrWebService);
            // Ten fields are copied; IszrZadostId, PredchoziZadostId and the PrioritaAis pair are
            // not filled from zadostInfo here.
            request.ZadostInfo = new RosCtiSeznamIco.ZadostInfoIszrType
            {
                Agenda = zadostInfo.Agenda,
                AgendaZadostId = zadostInfo.AgendaZadostId,
                AgendovaRole = zadostInfo.AgendovaRole,
                AisSpecified = zadostInfo.AisSpecified,
                Ais = zadostInfo.Ais,
                CasZadosti = zadostInfo.CasZadosti,
                DuvodUcel = zadostInfo.DuvodUcel,
                Ovm = zadostInfo.Ovm,
                Subjekt = zadostInfo.Subjekt,
                Uzivatel = zadostInfo.Uzivatel
            };

            try
            {
                response = iszrWebService.IszrRosCtiSeznamIco(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, iszrWebService });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E29", ex, iszrWebService);
            }

            Common.UlozLog(new object[] { request, response });
            // After logging the request and response, the service's OdpovedInfo is passed
            // directly, with false, to complete the operational log entry.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            return response;
        }
    }
}
