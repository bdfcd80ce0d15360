/*
 * Searches the ROB by personal details under code E05. Each criterion is added to the request only
 * when present: names, data box id, document, birth and death dates, and an address id greater
 * than zero. No criterion is required. When configuration allows it, a given birth date or
 * document number adds the matching permission flag to the token's attribute mask before the
 * authorization list is built from that mask. Names are compared in ASCII mode. The service call,
 * logging and error wrapping follow the same pattern as the other senders.
 */
using System;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniRobCtiPodleUdaju
    {
        public static RobCtiPodleUdajuResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, string jmeno, string prijmeni, string idDS, DateTime? datumNarozeni, DateTime? datumUmrti, int? idAdresaPobytu, string cisloDokladu, string druhDokladu)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            IszrRobCtiPodleUdajuService iszrWebService = new IszrRobCtiPodleUdajuService();

            RobCtiPodleUdajuResponseType response = null;

            RobCtiPodleUdajuType zprava = new RobCtiPodleUdajuType();

            zprava.Zadost = new RobCtiPodleUdajuTypeZadost();

            zprava.Zadost.RobCtiPodleUdajuData = new RobCtiPodleUdajuDataType();

            // Configuration is created on every call and decides below whether missing permission
            // flags may be added.
            ApplicationConfig ac = new ApplicationConfig();

            zprava.AutorizaceInfo = new AutorizaceType();

            // A flag is added only when the criterion is present, the mask lacks that flag, and
            // configuration allows it.
            if (datumNarozeni.HasValue && !((enOpravneniROB)autorizacniToken.VycetAtributu).HasFlag(enOpravneniROB.DatumNarozeni) && ac.PridatParametryDatumNarozeniDoklad)
            {
                // Because HasFlag confirmed the bit is clear, adding the flag's value sets exactly
                // that bit. This changes the caller's token, so the change persists after return.
                autorizacniToken.VycetAtributu = autorizacniToken.VycetAtributu + (int)enOpravneniROB.DatumNarozeni;
            }

            if (!string.IsNullOrEmpty(cisloDokladu) && !((enOpravneniROB)autorizacniToken.VycetAtributu).HasFlag(enOpravneniROB.Doklad) && ac.PridatParametryDatumNarozeniDoklad)
            {
                autorizacniToken.VycetAtributu = autorizacniToken.VycetAtributu + (int)enOpravneniROB.Doklad;
            }

            // Built after both possible flag additions, so the authorization list includes any
            // flag added for a birth date or document search.
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, "");

            // ASCII comparison is always requested, whichever criteria are supplied.
            zprava.Zadost.RobCtiPodleUdajuData.typPorovnani = TypPorovnaniType.ascii;

            // Null, zero and negative address ids are all skipped, and no address element is sent.
            if (idAdresaPobytu != null && idAdresaPobytu > 0)
            {
                zprava.SeznamIdAdres = new SeznamIdAdresType();

                SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                adresniMisto.Value = (int)idAdresaPobytu;

                // The same id is sent twice. With 12345, the message holds a one-element
                // SeznamIdAdres containing 12345, and AdresaPobytu is also set to 12345.
                zprava.SeznamIdAdres.AdresniMisto = new SeznamIdAdresTypeAdresniMisto[1] { adresniMisto };

                zprava.Zadost.RobCtiPodleUdajuData.AdresaPobytu = new AdresaPobytuType();
                zprava.Zadost.RobCtiPodleUdajuData.AdresaPobytu.Value = Convert.ToInt32(idAdresaPobytu);
            }

            // Empty strings are treated like null and leave the element out of the request.
            if (!string.IsNullOrEmpty(prijmeni))
            {
                zprava.Zadost.RobCtiPodleUdajuData.Prijmeni = prijmeni;
            }

            if (!string.IsNullOrEmpty(jmeno))
            {
                zprava.Zadost.RobCtiPodleUdajuData.Jmeno = jmeno;
            }

            if (!string.IsNullOrEmpty(idDS))
            {
                zprava.Zadost.RobCtiPodleUdajuData.DatovaSchrankaId = idDS;
            }

            // A document type without a document number is ignored, because Druh is set only
            // inside this branch.
            if (!string.IsNullOrEmpty(cisloDokladu))
            {
                zprava.Zadost.RobCtiPodleUdajuData.Doklad = new DokladType();
                zprava.Zadost.RobCtiPodleUdajuData.Doklad.Cislo = cisloDokladu;

                if (!string.IsNullOrEmpty(druhDokladu))
                {
                    zprava.Zadost.RobCtiPodleUdajuData.Doklad.Druh = druhDokladu;
                }
            }

            if (datumNarozeni.HasValue)
            {
                // The matching Specified flag must be set, or XML serialization leaves the
                // optional date out of the request.
                zprava.Zadost.RobCtiPodleUdajuData.DatumNarozeni = datumNarozeni;
                zprava.Zadost.RobCtiPodleUdajuData.DatumNarozeniSpecified = true;
            }

            if (datumUmrti.HasValue)
            {
                zprava.Zadost.RobCtiPodleUdajuData.DatumUmrti = datumUmrti;
                zprava.Zadost.RobCtiPodleUdajuData.DatumUmrtiSpecified = true;
            }

            // Receives the token as possibly changed above, including any added permission flags.
            IDM.ISZR.ZadostInfoIszrType zadostInfo = (IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken, autorizacniToken.DuvodUcelPristupu, "E05", false, iszrWebService);

            zprava.ZadostInfo = new RobCtiPodleUdaju.ZadostInfoIszrType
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
                response = iszrWebService.IszrRobCtiPodleUdaju(zprava);
            }
            catch (Exception ex)
            {
                Common.UlozLog(zprava,iszrWebService);

                // The request id is parsed as a Guid to find the operational log entry that
                // records the error.
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                throw new EGONException("E05", ex, iszrWebService);
            } 

            Common.UlozLog(zprava,response);

            // Reached only after a successful call, so the response passed here is never null.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Adds the response's OdpovedInfo to the existing operational log entry for this login.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RobCtiPodleUdajuResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }

    }

}
