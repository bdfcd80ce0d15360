/*
 * Builds ROS read-by-details queries, sends them to the ISZR web service and records the outcome
 * in the operational log. Both public methods follow the same path. They check the tokens with
 * ZpracovaniCommon.OverTokeny, then fill a RosCtiPodleUdajuType with authorization info, search
 * criteria and request metadata from Spol.VytvorZadostInfoWS, then call IszrRosCtiPodleUdaju.
 * Every call logs the request together with either the response or the failing service object. A
 * successful response passes through ZpracujOdpoved before it is returned; a failed call is
 * rethrown as EGONException.
 */
using System;
using System.Linq;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiPodleUdaju;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRosCtiPodleUdaju
    {
        /// <summary>
        /// Single-address variant: ico or obchodniNazev is required, and idAdresaSidla only narrows
        /// the search. For example, ico null, obchodniNazev "  " and idAdresaSidla 5 still throws.
        /// </summary>
        public static RosCtiPodleUdajuResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int? ico, string obchodniNazev, int? idAdresaSidla)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            // A supplied ico of 0 or less is rejected before the tokens are checked; a null ico
            // skips this check.
            if (ico != null)
            {
                if (ico <= 0)
                    throw new ArgumentNullException("Parametr 'ico' musí být větší než nula.");
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // This runs after OverTokeny, so token problems surface before a missing search
            // criterion.
            if (ico == null && string.IsNullOrWhiteSpace(obchodniNazev))
                throw new ArgumentNullException("Alespoň jeden z parametrů 'ico' nebo 'obchodniNazev' musí být zadán.");


            IszrRosCtiPodleUdajuService iszrWebService = new IszrRosCtiPodleUdajuService();
            RosCtiPodleUdajuResponseType response = null;

            RosCtiPodleUdajuType request = new RosCtiPodleUdajuType();
            request.AutorizaceInfo = new AutorizaceType();
            // SeznamUdaju comes from the token's current VycetAtributu, unlike PosliZadost2, which
            // overwrites that value first.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");
            request.Zadost = new RosCtiPodleUdajuTypeZadost();
            request.Zadost.RosCtiPodleUdajuData = new RosCtiPodleUdajuDataType();

            // Ico is only serialized when IcoSpecified is true, so the two are always set
            // together.
            if (ico != null)
            {
                request.Zadost.RosCtiPodleUdajuData.Ico = ico.Value;
                request.Zadost.RosCtiPodleUdajuData.IcoSpecified = true;
            }

            // OsobaAgendy is created only when a name or an address is given; with ico alone, the
            // filter carries just the ico.
            if((idAdresaSidla != null)|(!string.IsNullOrWhiteSpace(obchodniNazev)))
            {
                request.Zadost.RosCtiPodleUdajuData.OsobaAgendy = new OsobaAgendyFiltrType();

                if (!string.IsNullOrWhiteSpace(obchodniNazev))
                {
                    request.Zadost.RosCtiPodleUdajuData.OsobaAgendy.NazevOsoby = obchodniNazev;
                }


                if (idAdresaSidla != null)
                {
                    // The address id is sent twice: as the one-element SeznamIdAdres list on the
                    // request and as AdresaSidla.Item inside the person filter.
                    request.SeznamIdAdres = new SeznamIdAdresType();
                    SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                    adresniMisto.Value = idAdresaSidla.Value;
                    request.SeznamIdAdres.AdresniMisto = new SeznamIdAdresTypeAdresniMisto[] { adresniMisto };


                    request.Zadost.RosCtiPodleUdajuData.OsobaAgendy.AdresaSidla = new AdresaType();
                    request.Zadost.RosCtiPodleUdajuData.OsobaAgendy.AdresaSidla.Item = idAdresaSidla.Value;
                    
                }
            }

            // The same code string is passed here and to EGONException below, so the request
            // metadata and the failure report match. The cast assumes the helper returns the
            // IDM.ISZR type, whose fields are then copied into this service's own type.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E22", false, iszrWebService);
            request.ZadostInfo = new RosCtiPodleUdaju.ZadostInfoIszrType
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

            // Any exception from the call is caught, so nothing after the catch runs on failure
            // and response is never returned as null.
            try
            {
                response = iszrWebService.IszrRosCtiPodleUdaju(request);
            }
            catch (Exception ex)
            {
                // The failure path logs the request with the service object instead of a response.
                // It then adds an error entry to the operational log, found by AgendaZadostId
                // parsed as a Guid, and wraps the original exception.
                Common.UlozLog(new object[] { request, iszrWebService });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E22", ex, iszrWebService);
            }



            // The request and response are logged before ZpracujOdpoved, so the pair is stored
            // even if completing the operational log throws.
            Common.UlozLog(new object[] { request, response });
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Metoda, která zašle požadavek
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token k systému</param>
        /// <param name="autorizacniToken">Autorizační token k systému</param>
        /// <param name="ico">IČ požadovaného subjektu</param>
        /// <param name="obchodniNazev">Obchodní název požadované osoby agendy</param>
        /// <returns>Vrací UDAJE z Registru osob o osobě agendy</returns>
        public static RosCtiPodleUdajuResponseType PosliZadost2(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int? ico, string obchodniNazev, System.Collections.Generic.List<int> idAdresaSidla, int? kodPravniForma)
        {
            // Multi-address variant with an optional legal-form code. It makes no direct null or
            // range checks and requires neither ico nor a name. idAdresaSidla must be a non-null
            // list; an empty list adds no address filter.
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            IszrRosCtiPodleUdajuService iszrWebService = new IszrRosCtiPodleUdajuService();
            RosCtiPodleUdajuResponseType response = null;

            RosCtiPodleUdajuType request = new RosCtiPodleUdajuType();
            request.AutorizaceInfo = new AutorizaceType();

            // The limit of 100 is only serialized because MaximalniPocetZaznamuSpecified is true.
            request.AutorizaceInfo.MaximalniPocetZaznamuSpecified = true;
            request.AutorizaceInfo.MaximalniPocetZaznamu = 100; // Optimální
            autorizacniToken.VycetAtributu = 0; // Z nějakého důvodu se zpracovávají požadavky i bez specifikace seznamu údajů v autorizačním tokenu...
            // SeznamUdaju is built from VycetAtributu 0, set on the previous line.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            // This changes the token object passed in, and the change outlasts the call.
            // VytvorZadostInfoWS below and the caller afterwards both see VycetAtributu 2047.
            autorizacniToken.VycetAtributu = 2047;

            request.Zadost = new RosCtiPodleUdajuTypeZadost();
            request.Zadost.RosCtiPodleUdajuData = new RosCtiPodleUdajuDataType();

            if (ico != null)
            {
                request.Zadost.RosCtiPodleUdajuData.Ico = ico.Value;
                request.Zadost.RosCtiPodleUdajuData.IcoSpecified = true;
            }

            if(kodPravniForma != null)
            {
                request.Zadost.RosCtiPodleUdajuData.KodPravniFormy = kodPravniForma.Value;
                request.Zadost.RosCtiPodleUdajuData.KodPravniFormySpecified = true;
            }

            // Addresses here go only into SeznamIdAdres; AdresaSidla is never set, unlike in
            // PosliZadost.
            if (idAdresaSidla.Count() > 0 | !string.IsNullOrWhiteSpace(obchodniNazev))
            {
                request.Zadost.RosCtiPodleUdajuData.OsobaAgendy = new OsobaAgendyFiltrType();

                if (!string.IsNullOrWhiteSpace(obchodniNazev))
                {
                    request.Zadost.RosCtiPodleUdajuData.OsobaAgendy.NazevOsoby = obchodniNazev;
                }

                if (idAdresaSidla.Count() > 0)
                {
                    request.SeznamIdAdres = new SeznamIdAdresType();
                    // The array has one slot per list item, and i advances once per item, so order
                    // is kept. For example, [101, 205] becomes Value 101 at index 0 and Value 205
                    // at index 1.
                    SeznamIdAdresTypeAdresniMisto[] adresniMista = new SeznamIdAdresTypeAdresniMisto[idAdresaSidla.Count()];

                    int i = 0;
                    foreach (int item in idAdresaSidla)
                    {
                        SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                        adresniMisto.Value = item;
                        adresniMista.SetValue(adresniMisto, i);
                        i++;
                    }

                    request.SeznamIdAdres.AdresniMisto = adresniMista;
                }
            }

            // Here the helper's result is copied field by field into this service's type, as in
            // PosliZadost.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E22", false, iszrWebService);
            request.ZadostInfo = new RosCtiPodleUdaju.ZadostInfoIszrType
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
                response = iszrWebService.IszrRosCtiPodleUdaju(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, iszrWebService });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E22", ex, iszrWebService);
            }

            Common.UlozLog(new object[] { request, response });
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Metoda, která na základě odpovědi uloží informace o logu
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token k systému</param>
        /// <param name="response">Odpověď od služby</param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken,  RosCtiPodleUdajuResponseType response)
        {
            // The service's own OdpovedInfo is passed directly, with false, to the KZR.Business
            // operational log. It is reached only after a call that returned without throwing.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
