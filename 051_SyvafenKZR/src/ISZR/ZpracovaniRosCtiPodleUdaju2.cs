/*
 * Sends the same kind of ROS read-by-details query as ZpracovaniRosCtiPodleUdaju, but through the
 * RosCtiPodleUdaju2 operation with its own generated request, response and status types.
 * Validation, request building, metadata copying and failure logging follow the same steps, under
 * the code string "E259". ZpracujOdpoved differs: it cannot pass the service's OdpovedInfo on as
 * is. Instead it rebuilds an IDM.ISZR.OdpovedInfoType, converting the result code and each detail
 * by numeric enum cast, and hands that to LogProvozni. Both public methods reach ZpracujOdpoved
 * only after a successful call, once the request and response are logged.
 */
using System;
using System.Linq;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RosCtiPodleUdaju2;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRosCtiPodleUdaju2
    {
        /// <summary>
        /// The rules are the same as in the first class. A given ico must be above zero, and ico or
        /// a non-blank name is required; an address alone is not enough, so ico null with only
        /// idAdresaSidla 7 throws.
        /// </summary>
        public static RosCtiPodleUdaju2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int? ico, string obchodniNazev, int? idAdresaSidla)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            if (ico != null)
            {
                if (ico <= 0)
                    throw new ArgumentNullException("Parametr 'ico' musí být větší než nula.");
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            if (ico == null && string.IsNullOrWhiteSpace(obchodniNazev))
                throw new ArgumentNullException("Alespoň jeden z parametrů 'ico' nebo 'obchodniNazev' musí být zadán.");


            IszrRosCtiPodleUdaju2Service iszrWebService = new IszrRosCtiPodleUdaju2Service();
            RosCtiPodleUdaju2ResponseType response = null;

            RosCtiPodleUdaju2Type request = new RosCtiPodleUdaju2Type();
            request.AutorizaceInfo = new AutorizaceType();
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");
            request.Zadost = new RosCtiPodleUdaju2TypeZadost();
            request.Zadost.RosCtiPodleUdaju2Data = new RosCtiPodleUdaju2DataType();

            if (ico != null)
            {
                request.Zadost.RosCtiPodleUdaju2Data.Ico = ico.Value;
                request.Zadost.RosCtiPodleUdaju2Data.IcoSpecified = true;
            }

            // With a name or an address, a person filter is created. A given address id goes both
            // into the one-element SeznamIdAdres list and into AdresaSidla.Item.
            if ((idAdresaSidla != null) | (!string.IsNullOrWhiteSpace(obchodniNazev)))
            {
                request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy = new OsobaAgendyFiltrType();

                if (!string.IsNullOrWhiteSpace(obchodniNazev))
                {
                    request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy.NazevOsoby = obchodniNazev;
                }


                if (idAdresaSidla != null)
                {
                    request.SeznamIdAdres = new SeznamIdAdresType();
                    SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                    adresniMisto.Value = idAdresaSidla.Value;
                    request.SeznamIdAdres.AdresniMisto = new SeznamIdAdresTypeAdresniMisto[] { adresniMisto };


                    request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy.AdresaSidla = new AdresaType();
                    request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy.AdresaSidla.Item = idAdresaSidla.Value;
                }
            }

            // "E259" labels both the request metadata here and the EGONException thrown on
            // failure.
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E259", false, iszrWebService);
            request.ZadostInfo = new RosCtiPodleUdaju2.ZadostInfoIszrType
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
                // On any exception, the request is logged with the service object and an error
                // entry is added under AgendaZadostId parsed as a Guid. The original exception is
                // then wrapped, so response is never returned as null.
                response = iszrWebService.IszrRosCtiPodleUdaju2(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, iszrWebService });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E259", ex, iszrWebService);
            }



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
        public static RosCtiPodleUdaju2ResponseType PosliZadost2(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, int? ico, string obchodniNazev, System.Collections.Generic.List<int> idAdresaSidla, int? kodPravniForma)
        {
            // No direct null, range or at-least-one checks happen here; only OverTokeny guards the
            // inputs. idAdresaSidla must be a non-null list, and an empty list adds no address
            // filter.
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            IszrRosCtiPodleUdaju2Service iszrWebService = new IszrRosCtiPodleUdaju2Service();
            RosCtiPodleUdaju2ResponseType response = null;

            RosCtiPodleUdaju2Type request = new RosCtiPodleUdaju2Type();
            request.AutorizaceInfo = new AutorizaceType();
            request.AutorizaceInfo.MaximalniPocetZaznamuSpecified = true;
            request.AutorizaceInfo.MaximalniPocetZaznamu = 100; // Optimální
            // VycetAtributu is not zeroed first, unlike ZpracovaniRosCtiPodleUdaju.PosliZadost2,
            // so SeznamUdaju reflects whatever value the caller's token holds.
            request.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROS, "");

            // This runs after SeznamUdaju is built, so 2047 affects only VytvorZadostInfoWS below
            // and any later use of the caller's token object.
            autorizacniToken.VycetAtributu = 2047;

            request.Zadost = new RosCtiPodleUdaju2TypeZadost();
            request.Zadost.RosCtiPodleUdaju2Data = new RosCtiPodleUdaju2DataType();

            if (ico != null)
            {
                request.Zadost.RosCtiPodleUdaju2Data.Ico = ico.Value;
                request.Zadost.RosCtiPodleUdaju2Data.IcoSpecified = true;
            }

            if (kodPravniForma != null)
            {
                request.Zadost.RosCtiPodleUdaju2Data.KodPravniFormy = kodPravniForma.Value;
                request.Zadost.RosCtiPodleUdaju2Data.KodPravniFormySpecified = true;
            }

            // Multiple addresses go only into SeznamIdAdres; AdresaSidla is not set in this
            // variant.
            if (idAdresaSidla.Count() > 0 | !string.IsNullOrWhiteSpace(obchodniNazev))
            {
                request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy = new OsobaAgendyFiltrType();

                if (!string.IsNullOrWhiteSpace(obchodniNazev))
                {
                    request.Zadost.RosCtiPodleUdaju2Data.OsobaAgendy.NazevOsoby = obchodniNazev;
                }

                if (idAdresaSidla.Count() > 0)
                {
                    request.SeznamIdAdres = new SeznamIdAdresType();
                    // One entry per list item, in list order: [12, 34] gives Value 12 at index 0
                    // and Value 34 at index 1.
                    SeznamIdAdresTypeAdresniMisto[] adresniMista = new SeznamIdAdresTypeAdresniMisto[idAdresaSidla.Count()];

                    int i = 0;
                    foreach(int item in idAdresaSidla)
                    {
                        SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                        adresniMisto.Value = item;
                        adresniMista.SetValue(adresniMisto, i);
                        i++;
                    }

                    request.SeznamIdAdres.AdresniMisto = adresniMista;
                }
            }

            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E259", false, iszrWebService);
            request.ZadostInfo = new RosCtiPodleUdaju2.ZadostInfoIszrType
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
                response = iszrWebService.IszrRosCtiPodleUdaju2(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, iszrWebService });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E259", ex, iszrWebService);
            }

            Common.UlozLog(new object[] { request, response });
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Converts the service-specific response header into the IDM.ISZR types that LogProvozni
        /// accepts, then completes the existing operational log entry. It reads
        /// response.OdpovedInfo.Status, so it needs a response whose header and status are present.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RosCtiPodleUdaju2ResponseType response)
        {
            Syvafen.IDM.ISZR.StatusType status = new Syvafen.IDM.ISZR.StatusType();

            Syvafen.IDM.ISZR.StatusTypeVysledekDetail[] detail = null;

            // A null detail list leaves status.VysledekDetail unset; an empty array gives a
            // zero-length detail array.
            if (response.OdpovedInfo.Status.VysledekDetail != null)
            {
                detail = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail[response.OdpovedInfo.Status.VysledekDetail.Length];
                // i starts at -1 and is incremented before each store, so the first item lands at
                // index 0 and the last at Length - 1.
                int i = -1;
                foreach (RosCtiPodleUdaju2.StatusTypeVysledekDetail item in response.OdpovedInfo.Status.VysledekDetail)
                {
                    Syvafen.IDM.ISZR.StatusTypeVysledekDetail temp = new Syvafen.IDM.ISZR.StatusTypeVysledekDetail();
                    // The sub-code is carried over by its numeric value, not its name, so each
                    // service value maps to the IDM member with the same number.
                    temp.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)item.VysledekSubKod;
                    temp.VysledekPopis = item.VysledekPopis;
                    i++;
                    detail[i] = temp;
                }
            }

            // The main result code is converted by the same numeric cast as the detail sub-codes.
            status.VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)response.OdpovedInfo.Status.VysledekKod;
            if (detail != null)
            {
                status.VysledekDetail = detail;
            }

            // Only AgendaZadostId, CasOdpovedi, IszrZadostId, RegOdpovedId and the rebuilt Status
            // are carried into the IDM header.
            Syvafen.IDM.ISZR.OdpovedInfoType odpovedInfo = new Syvafen.IDM.ISZR.OdpovedInfoType
            {
                AgendaZadostId = response.OdpovedInfo.AgendaZadostId,
                CasOdpovedi = response.OdpovedInfo.CasOdpovedi,
                IszrZadostId = response.OdpovedInfo.IszrZadostId,
                RegOdpovedId = response.OdpovedInfo.RegOdpovedId,
                Status = status
            };

            // This two-argument call takes the converted header, whereas the first class passes
            // the raw OdpovedInfo with false to KZR.Business.LogProvozni.
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, odpovedInfo);
        }
    }
}
