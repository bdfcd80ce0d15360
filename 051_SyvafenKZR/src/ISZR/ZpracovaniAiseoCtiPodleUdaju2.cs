/*
 * Sends one E172 search to the ISZR AISEO service and returns the response. The search uses a
 * combination of jmeno, prijmeni, rodneprijmeni, rodneCislo and datumNar. PosliZadost checks the
 * tokens, then picks one of five parameter types depending on which of rodneprijmeni, datumNar and
 * rodneCislo are present. It requires the fields that the chosen type needs, then adds a fixed
 * list of requested items and a header copied from a shared builder. Errors are logged, recorded
 * against the request's AgendaZadostId and rethrown as EGONException. Successful responses are
 * logged, and their OdpovedInfo is added to the operational log.
 */
using System;
using System.IO;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2;

namespace Syvafen.KZR.ISZR
{
    public static class ZpracovaniAiseoCtiPodleUdaju2
    {
        /// <summary>
        /// Vytvoření zpracování "E172 AISEO_čti_podle_údajů2"
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="jmeno"></param>
        /// <param name="prijmeni"></param>
        /// <param name="rodneprijmeni"></param>
        /// <param name="rodneCislo"></param>
        /// <param name="datumNar"></param>
        /// <returns></returns>
        public static AiseoCtiPodleUdaju2ResponseType PosliZadost(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            string jmeno, string prijmeni, string rodneprijmeni, string rodneCislo,
            DateTime? datumNar)
        {
            // Null tokens are rejected here, before ZpracovaniCommon.OverTokeny is called with
            // them.
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException(nameof(prihlasovaciToken));
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException(nameof(autorizacniToken));
            }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);


            //  vytvoření služby
            IszrAiseoCtiPodleUdaju2Service service = new IszrAiseoCtiPodleUdaju2Service();
            AiseoCtiPodleUdaju2ResponseType zpetnaVazbaIszr = null;

            //  vytvoření požadavku
            AiseoCtiPodleUdaju2Type requestData = new AiseoCtiPodleUdaju2Type();

            //  autorizace
            requestData.AutorizaceInfo = new AutorizaceType();
            requestData.AutorizaceInfo.SeznamUdaju = "Aifo";
            requestData.AutorizaceInfo.SeznamUdaju = "Aifo Prijmeni Jmeno AdresaPobytu DorucovaciAdresa DatumNarozeni MistoNarozeni DatumUmrti DatumPravniMociUmrti MistoUmrti DatovaSchrankaROB Doklad Obcanstvi ROBCti vazaneOsobyCti";
            // Each assignment replaces the previous one, so only this last list is sent. Unlike
            // the middle list, it does not include vazaneOsobyCti.
            requestData.AutorizaceInfo.SeznamUdaju = "Aifo Prijmeni Jmeno AdresaPobytu DorucovaciAdresa DatumNarozeni MistoNarozeni DatumUmrti DatumPravniMociUmrti MistoUmrti DatovaSchrankaROB Doklad Obcanstvi ROBCti";

            //  zadost
            requestData.Zadost = new AiseoCtiPodleUdaju2TypeZadost();
            requestData.Zadost.AiseoCtiPodleUdaju2Data = new AiseoCtiPodleUdaju2TypeZadostAiseoCtiPodleUdaju2Data();
            // Every search variant built below is sent with the ascii member of TypPorovnaniType.
            requestData.Zadost.AiseoCtiPodleUdaju2Data.typPorovnani = TypPorovnaniType.ascii;

            // The variant depends on three inputs: a blank rodneprijmeni, a present datumNar and a
            // non-blank rodneCislo. For example, a blank rodneprijmeni with datumNar set and
            // rodneCislo null gives param9. The same inputs with rodneCislo filled give param12. A
            // non-blank rodneprijmeni with datumNar null gives param5.
            if (String.IsNullOrWhiteSpace(rodneprijmeni))
            {
                if (datumNar.HasValue)
                {
                    // When datumNar is present, rodneCislo is optional. Filled, it narrows the
                    // search to param12; blank, the search falls back to param9, which uses only
                    // jmeno, prijmeni and datumNar.
                    if (!String.IsNullOrWhiteSpace(rodneCislo))
                    {
                        AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar param12 = new AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar();
                        if (!datumNar.HasValue)
                        {
                            throw new ArgumentNullException(nameof(datumNar));
                        }

                        param12.DatumNarozeni = datumNar.Value;

                        // String.IsNullOrWhiteSpace also rejects empty and whitespace-only
                        // strings, so "  " throws ArgumentNullException just as null does.
                        if (String.IsNullOrWhiteSpace(jmeno))
                        {
                            throw new ArgumentNullException(nameof(jmeno));
                        }

                        param12.Jmeno = jmeno;

                        if (String.IsNullOrWhiteSpace(prijmeni))
                        {
                            throw new ArgumentNullException(nameof(prijmeni));
                        }

                        param12.Prijmeni = prijmeni;

                        if (String.IsNullOrWhiteSpace(rodneCislo))
                        {
                            throw new ArgumentNullException(nameof(rodneCislo));
                        }

                        param12.RodneCislo = rodneCislo;

                        // Item holds exactly one parameter object, and only the branch that ran
                        // sets it.
                        requestData.Zadost.AiseoCtiPodleUdaju2Data.Item = param12;
                    }
                    else
                    {
                        AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar param9 = new AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar();
                        if (!datumNar.HasValue)
                        {
                            throw new ArgumentNullException(nameof(datumNar));
                        }

                        param9.DatumNarozeni = datumNar.Value;

                        if (String.IsNullOrWhiteSpace(jmeno))
                        {
                            throw new ArgumentNullException(nameof(jmeno));
                        }

                        param9.Jmeno = jmeno;

                        if (String.IsNullOrWhiteSpace(prijmeni))
                        {
                            throw new ArgumentNullException(nameof(prijmeni));
                        }

                        param9.Prijmeni = prijmeni;

                        requestData.Zadost.AiseoCtiPodleUdaju2Data.Item = param9;
                    }
                }
                else
                {
                    // Without rodneprijmeni and without datumNar, the only variant left is param1,
                    // which needs jmeno, prijmeni and rodneCislo.
                    AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij param1 = new AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij();
                    if (String.IsNullOrWhiteSpace(jmeno))
                    {
                        throw new ArgumentNullException(nameof(jmeno));
                    }

                    param1.Jmeno = jmeno;

                    if (String.IsNullOrWhiteSpace(prijmeni))
                    {
                        throw new ArgumentNullException(nameof(prijmeni));
                    }

                    param1.Prijmeni = prijmeni;

                    // A blank rodneCislo throws here rather than falling back to a name-only
                    // search, because no variant without datumNar accepts that.
                    if (String.IsNullOrWhiteSpace(rodneCislo))
                    {
                        throw new ArgumentNullException(nameof(rodneCislo));
                    }

                    param1.RodneCislo = rodneCislo;

                    requestData.Zadost.AiseoCtiPodleUdaju2Data.Item = param1;
                }
            }
            else
            {
                // Once rodneprijmeni is given, prijmeni is never read. param10 uses jmeno,
                // rodneprijmeni and datumNar and ignores rodneCislo, while param5 uses rodneCislo
                // in place of datumNar.
                if (datumNar.HasValue)
                {
                    AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar param10 = new AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar();
                    if (String.IsNullOrWhiteSpace(jmeno))
                    {
                        throw new ArgumentNullException(nameof(jmeno));
                    }

                    param10.Jmeno = jmeno;

                    if (String.IsNullOrWhiteSpace(rodneprijmeni))
                    {
                        throw new ArgumentNullException(nameof(rodneprijmeni));
                    }

                    param10.RodnePrijmeni = rodneprijmeni;

                    if (!datumNar.HasValue)
                    {
                        throw new ArgumentNullException(nameof(datumNar));
                    }

                    param10.DatumNarozeni = datumNar.Value;

                    requestData.Zadost.AiseoCtiPodleUdaju2Data.Item = param10;
                }
                else
                {
                    AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij param5 = new AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij();
                    if (String.IsNullOrWhiteSpace(jmeno))
                    {
                        throw new ArgumentNullException(nameof(jmeno));
                    }

                    param5.Jmeno = jmeno;

                    if (String.IsNullOrWhiteSpace(rodneprijmeni))
                    {
                        throw new ArgumentNullException(nameof(rodneprijmeni));
                    }

                    param5.RodnePrijmeni = rodneprijmeni;

                    // rodneCislo is mandatory in this branch, so a rodneprijmeni without datumNar
                    // fails here when rodneCislo is blank.
                    if (String.IsNullOrWhiteSpace(rodneCislo))
                    {
                        throw new ArgumentNullException(nameof(rodneCislo));
                    }

                    param5.RodneCislo = rodneCislo;

                    requestData.Zadost.AiseoCtiPodleUdaju2Data.Item = param5;
                }
            }

            //  ZadostInfo
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfo =
                (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken,
                    autorizacniToken.DuvodUcelPristupu, "E172", false, service);

            // The explicit cast above throws InvalidCastException if Spol.VytvorZadostInfoWS
            // returns another type. The fields are copied one by one because this namespace has
            // its own ZadostInfoIszrType. The header is built only after the search parameters
            // have passed all their checks.
            requestData.ZadostInfo = new AiseoCtiPodleUdaju2.ZadostInfoIszrType()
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

            // Serialization is inside the try, so its failures are logged and wrapped the same way
            // as a failed service call.
            try
            {
                var serializer = new XmlSerializer(requestData.GetType());
                StringWriter writer = new StringWriter();

                serializer.Serialize(writer, requestData);
                writer.Flush();
                writer.Close();

                //  provedení dotazu
                zpetnaVazbaIszr = service.IszrAiseoCtiPodleUdaju2(requestData);
            }
            catch (Exception ex)
            {
                Syvafen.IDM.ISZR.Common.UlozLog(requestData, service);
                // AgendaZadostId must parse as a Guid. Otherwise the Guid constructor throws, and
                // its exception leaves the method in place of the EGONException.
                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken,
                                                                                      new Guid(requestData.ZadostInfo
                                                                                                   .AgendaZadostId),
                                                                                      ex.ToString());
                throw new EGONException("E172", ex, service);
            }

            // Reached only when the call returned. Request and response are logged first, and then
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
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, AiseoCtiPodleUdaju2ResponseType response)
        {
            Syvafen.KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);
        }
    }
}
