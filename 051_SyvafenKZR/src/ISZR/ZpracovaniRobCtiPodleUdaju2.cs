/*
 * Looks up a person in ROB by personal data through the ISZR rob-cti-podle-udaju service, version
 * 2. PosliZadost checks both tokens, fills the authorization attribute list from the authorization
 * token, and sets only the search criteria the caller supplied. It copies the shared request
 * header into this service's own type, then calls the generated service client. On failure it logs
 * the request, appends the error to the operational log and wraps the exception with code E278. On
 * success it logs the request and response and adds the response info to the operational log.
 * GetRequestXml renders a request as indented XML text.
 */
using System;
using System.IO;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju2;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Komunikace s ISZR v rámci služby rob-cti-podle-udaju
    /// </summary>
    public static class ZpracovaniRobCtiPodleUdaju2
    {
        /// <summary>
        /// Serializes the request with an XmlSerializer for RobCtiPodleUdaju2Type, through an
        /// XmlWriter that indents, into an in-memory StringWriter.
        /// </summary>
        public static string GetRequestXml(RobCtiPodleUdaju2Type request)
        {
            var serializer = new System.Xml.Serialization.XmlSerializer(typeof(RobCtiPodleUdaju2Type));
            using (StringWriter textWriter = new StringWriter())
            {
                System.Xml.XmlWriterSettings settings = new System.Xml.XmlWriterSettings();
                settings.Indent = true;
                using (System.Xml.XmlWriter xmlWriter = System.Xml.XmlWriter.Create(textWriter, settings))
                {
                    System.Xml.Serialization.XmlSerializerNamespaces ns = new System.Xml.Serialization.XmlSerializerNamespaces();
                    // Registering this empty prefix and namespace replaces the serializer's
                    // default namespace list, so the xsi and xsd declarations are not written on
                    // the root element.
                    ns.Add("", "");
                    serializer.Serialize(xmlWriter, request, ns);
                    return textWriter.ToString();
                }
            }
        }

        /// <summary>
        /// Pošle požadavek na vyhledání osoby v ROB podle údajů
        /// </summary>
        public static RobCtiPodleUdaju2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken, string jmeno,
            string prijmeni, string rodnePrijmeni, string idDS, DateTime? datumNarozeni, DateTime? datumUmrti, int? idAdresaPobytu, string cisloDokladu,
            string druhDokladu, long? certifikatCislo, string certifikatVydavatel)
        {
            // Both tokens are checked for null before any service object is created, so a missing
            // token fails with ArgumentNullException rather than an ISZR error.
            if (prihlasovaciToken == null) { throw new ArgumentNullException("prihlasovaciToken"); }

            if (autorizacniToken == null) { throw new ArgumentNullException("autorizacniToken"); }

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // webová služba OVM
            var request = new IszrRobCtiPodleUdaju2Service();

            // Stays null unless the service call returns; the code after the catch block runs only
            // in that case.
            var response = (RobCtiPodleUdaju2ResponseType)null;

            var requestType = new RobCtiPodleUdaju2Type();

            requestType.Zadost = new RobCtiPodleUdaju2TypeZadost();
            requestType.Zadost.RobCtiPodleUdaju2Data = new RobCtiPodleUdaju2DataType();
            ApplicationConfig config = new ApplicationConfig();

            #region Autorizační info

            requestType.AutorizaceInfo = new AutorizaceType();
            // Vyplníme dle údajů v našem tokenu

            requestType.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            #endregion

            // The comparison mode is set to the ascii member for every request, whatever criteria
            // are given.
            requestType.Zadost.RobCtiPodleUdaju2Data.typPorovnani = TypPorovnaniType.ascii;

            #region Začátek vyplňování požadavku

            // A residence address is used only when it has a value greater than zero; null, 0 and
            // negative IDs are ignored.
            if (idAdresaPobytu != null && idAdresaPobytu > 0)
            {
                // The same address ID goes in two places: as the only entry of the request's
                // address list, and as the AdresaPobytu value inside the search data.
                requestType.SeznamIdAdres = new SeznamIdAdresType();
                SeznamIdAdresTypeAdresniMisto adresniMisto = new SeznamIdAdresTypeAdresniMisto();
                adresniMisto.Value = idAdresaPobytu.Value;
                requestType.SeznamIdAdres.AdresniMisto = new SeznamIdAdresTypeAdresniMisto[] { adresniMisto };
                requestType.Zadost.RobCtiPodleUdaju2Data.AdresaPobytu = new RobCtiPodleUdaju2.AdresaPobytuType();
                requestType.Zadost.RobCtiPodleUdaju2Data.AdresaPobytu.Value = Convert.ToInt32(idAdresaPobytu);
            }


            // For each string criterion, null and empty are treated alike: the field stays null
            // and the serializer leaves it out of the request.
            if (!string.IsNullOrEmpty(prijmeni))
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.Prijmeni = prijmeni;
            }

            if (!string.IsNullOrEmpty(jmeno))
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.Jmeno = jmeno;
            }

            if (!string.IsNullOrEmpty(rodnePrijmeni))
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.RodnePrijmeni = rodnePrijmeni;
            }

            if (!string.IsNullOrEmpty(idDS))
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.DatovaSchrankaId = idDS;
            }

            // The certificate number goes into the Item field only when it is greater than zero;
            // the issuer is set only together with a number, so an issuer given alone is dropped.
            if (certifikatCislo != null && certifikatCislo > 0)
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.Item = certifikatCislo;
                if (!string.IsNullOrEmpty(certifikatVydavatel))
                {
                    requestType.Zadost.RobCtiPodleUdaju2Data.VydavatelCertifikatu = certifikatVydavatel;
                }
            }

            // The document type is used only when a document number is present; a type given
            // without a number is ignored.
            if (!string.IsNullOrEmpty(cisloDokladu))
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.Doklad = new DokladType();
                requestType.Zadost.RobCtiPodleUdaju2Data.Doklad.Cislo = cisloDokladu;
                if (!string.IsNullOrEmpty(druhDokladu))
                {
                    requestType.Zadost.RobCtiPodleUdaju2Data.Doklad.Druh = druhDokladu;
                }
            }

            // The *Specified flags tell XmlSerializer whether to write the date, so each flag is
            // set to match whether the nullable date has a value.
            if (datumNarozeni != null)
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumNarozeni = datumNarozeni;
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumNarozeniSpecified = true;
            }
            else
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumNarozeniSpecified = false;
            }

            if (datumUmrti != null)
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumUmrti = datumUmrti;
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumUmrtiSpecified = true;
            }
            else
            {
                requestType.Zadost.RobCtiPodleUdaju2Data.DatumUmrtiSpecified = false;
            }

            // přidáme informace o žádosti: příznak AIS, agenda, agendová role, počáteční čas zpracování, žádající OVM, uživatel
            var zadostInfo = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, autorizacniToken,
                autorizacniToken.DuvodUcelPristupu, "E278", false, request);
            // The shared helper builds the header as the IDM.ISZR type, tagged with code E278 and
            // the token's access reason; its fields are copied one by one into this service's own
            // ZadostInfoIszrType, which the request needs.
            requestType.ZadostInfo = new RobCtiPodleUdaju2.ZadostInfoIszrType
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

            #endregion

            // Serialization and the service call share one handler, so a failure in either is
            // logged and wrapped the same way.
            try
            {
                string xml = GetRequestXml(requestType);
                response = request.IszrRobCtiPodleUdaju2(requestType);
            }
            catch (Exception ex)
            {
                // The request is logged together with the service client, and the error text is
                // appended to the operational log entry keyed by AgendaZadostId parsed as a Guid.
                Common.UlozLog(requestType, request);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(requestType.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E278", ex, request);                
            }
            // Reached only after a successful call, so the response passed on here comes back from
            // the service.
            Common.UlozLog(requestType, response);
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Zpracuje odpověď ze služby rob-cti-podle-udaju.
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="response"></param>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RobCtiPodleUdaju2ResponseType response)
        {
            // Adds the response's OdpovedInfo to the existing KZR operational log entry for this
            // login, passing false as the last argument.
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
