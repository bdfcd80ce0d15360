/*
 * Builds an address-place search request, sends it through the RuianVyhledejPrvekAdresniMisto2
 * service proxy, and records the exchange in the logs. Poslizadost first checks the tokens and the
 * input limits. It then fills a search condition from whichever address parts were supplied and
 * asks for every nested level of the result. Request metadata comes from Spol.VytvorZadostInfoWS
 * and is copied into the proxy's own ZadostInfo type. After the call, the response status is
 * converted into IDM types and added to the existing operational log, and the raw response is
 * returned.
 */
using System;

using Syvafen.IDM;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2;

using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Data;

using IszrIdm = Syvafen.IDM.ISZR;
using LogProvozni = Syvafen.KZR.Business.LogProvozni;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Holds no fields, so each call to Poslizadost builds its own proxy, message and log entries.
    /// </summary>
    public static class ZpracovaniVyhledejPrvekAdresniMisto2
    {
        /// <summary>
        /// Vyhledání adresního místa
        /// </summary>
        /// <param name="obec">(Nap: Rohatec)</param>
        /// <param name="castObce">(Nap: Jesenec)</param>
        /// <param name="ulice">(Nap: Holice)</param>
        /// <param name="cisloDomovni">(Nap: 1301)</param>
        /// <param name="typCisloDomovni">(Nap: TypCisloDomovni.Popisne)</param>
        /// <param name="cisloOrientacniPismeno">(Nap: A)</param>
        public static RuianVyhledejPrvekAdresniMisto2ResponseType Poslizadost(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            string obec,
            string castObce,
            string ulice,
            int? cisloDomovni,
            EnTypCislaDomovniho? typCisloDomovni,
            short? cisloOrientacni,
            string cisloOrientacniPismeno,
            string MOMCNazev,
            int? PSC,
            int? KodStavebniObjekt
            )
        {
            // The null checks come before OverTokeny so that it never receives a null token.
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");

            if (autorizacniToken == null)
                throw new ArgumentNullException("autorizacniToken");

            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // Only the municipality name is required. A null, empty or whitespace-only value is
            // rejected with ArgumentNullException, while the other string parts are simply left
            // out of the condition when blank.
            if (string.IsNullOrWhiteSpace(obec))
                throw new ArgumentNullException("obec");

            // The enum is checked through its integer value, so any value cast outside 1..3, such
            // as 0 or 4, is rejected before the request is built.
            if (typCisloDomovni != null &&
                ((int)typCisloDomovni < 1 || (int)typCisloDomovni > 3))
                throw new ArgumentOutOfRangeException("typCisloDomovni", "Hodnota typCisloDomovni musí být v intervalu <1,3>");

            // Only an upper limit is checked for the numeric parts; for example 9999 is accepted
            // and 10000 throws.
            if (cisloDomovni != null && cisloDomovni > 9999)
                throw new ArgumentOutOfRangeException("cisloDomovni", "Hodnota cisloDomovni může být max. 9999");

            if (cisloOrientacni != null && cisloOrientacni > 999)
                throw new ArgumentOutOfRangeException("cisloOrientacni", "Hodnota cisloOrientacni může být max. 999");

            if (PSC != null && PSC > 99999)
                throw new ArgumentOutOfRangeException("PSC", "Hodnota PSC může být max. 99999");

            // The proxy instance is also passed to VytvorZadostInfoWS, to the error log and to
            // EGONException, so the same object must be used throughout.
            IszrRuianVyhledejPrvekAdresniMisto2Service zadost = new IszrRuianVyhledejPrvekAdresniMisto2Service();
            RuianVyhledejPrvekAdresniMisto2ResponseType odpoved = null;
            // The chain down to CastObce.Obec is always created so that the assignments below can
            // write into it directly. Ulice and Momc are created only when a value for them is
            // given.
            RuianVyhledejPrvekAdresniMisto2Type zprava = new RuianVyhledejPrvekAdresniMisto2Type();
            zprava.Zadost = new RuianVyhledejPrvekAdresniMisto2TypeZadost();
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data = new VyhledejAdresniMistoDotazType();
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka = new AdresniMistoPodminkaType();
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt = new StavebniObjektType();
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.CastObce = new CastObceType();
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.CastObce.Obec = new ObecType();

            if (!String.IsNullOrWhiteSpace(castObce))
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.CastObce.Nazev = castObce;

            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.CastObce.Obec.Nazev = obec;

            // The Specified flags follow the XmlSerializer convention: a value-type element is
            // written into the message only when its flag is true, so setting the value without
            // the flag would leave it out.
            if (typCisloDomovni != null)
            {
                // The house-number type is sent as the building object's type code, using the same
                // integer that was range-checked above.
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.TypStavebnihoObjektuKod = (int)typCisloDomovni;
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.TypStavebnihoObjektuKodSpecified = true;
            }

            if (cisloDomovni != null)
            {
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.CisloDomovni = (int)cisloDomovni;
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.CisloDomovniSpecified = true;
            }

            if (cisloOrientacni != null)
            {
                // The explicit short cast simply unwraps the nullable value; it cannot overflow
                // because values above 999 were rejected earlier.
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.CisloOrientacni = (short)cisloOrientacni;
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.CisloOrientacniSpecified = true;
            }

            if (!String.IsNullOrWhiteSpace(cisloOrientacniPismeno))
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.CisloOrientacniPismeno = cisloOrientacniPismeno;


            // The street condition object exists only when a street name was passed.
            if (!String.IsNullOrWhiteSpace(ulice))
            {
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.Ulice = new UliceType();
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.Ulice.Nazev = ulice;
            }

            if (PSC != null)
            {
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.Psc = (int)PSC;
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.PscSpecified = true;
            }

            if (KodStavebniObjekt != null)
            {
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.Kod = (int)KodStavebniObjekt;
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.KodSpecified = true;
            }

            if (!String.IsNullOrWhiteSpace(MOMCNazev))
            {
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.Momc = new MomcType();
                zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.Podminka.StavebniObjekt.Momc.Nazev = MOMCNazev;
            }

            // Asks for all information at every level: the address place, building, part of
            // municipality, municipality, district, MOMC and street.
            zprava.Zadost.RuianVyhledejPrvekAdresniMisto2Data.PozadovaneUdaje = new AdresniMistoPolozkyBaseType()
            {
                VsechnyInformace = true,
                VsechnyInformaceSpecified = true,
                StavebniObjekt = new StavebniObjektPolozkyBaseType()
                {
                    VsechnyInformace = true,
                    VsechnyInformaceSpecified = true,
                    CastObce = new CastObcePolozkyBaseType()
                    {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true,
                        Obec = new ObecPolozkyBaseType()
                        {
                            VsechnyInformace = true,
                            VsechnyInformaceSpecified = true,
                            Okres = new OkresPolozkyBaseType()
                            {
                                VsechnyInformace = true,
                                VsechnyInformaceSpecified = true,
                            }
                        }
                    },
                    Momc = new MomcPolozkyBaseType()
                    {
                        VsechnyInformace = true,
                        VsechnyInformaceSpecified = true
                    }
                },
                Ulice = new UlicePolozkyBaseType()
                {
                    VsechnyInformace = true,
                    VsechnyInformaceSpecified = true
                }
            };

            IszrIdm.ZadostInfoIszrType zadostInfo;
            // The code "E249a" is passed here and again to EGONException on failure, so both uses
            // must stay in step.
            zadostInfo = (IszrIdm.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                prihlasovaciToken,
            autorizacniToken,
            autorizacniToken.DuvodUcelPristupu,
            "E249a",
            false,
            zadost);

            // The proxy defines its own ZadostInfoIszrType, separate from the IDM one, so the
            // fields are copied one by one. A field added to either type must be added to this
            // list.
            zprava.ZadostInfo = new ZadostInfoIszrType()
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
                Uzivatel = zadostInfo.Uzivatel,
            };

            try
            {
                odpoved = zadost.IszrRuianVyhledejPrvekAdresniMisto2(zprava);
            }
            catch (Exception ex)
            {
                // On failure the request is logged first. The operational log entry is then found
                // by AgendaZadostId, which is parsed as a Guid; a value not in Guid format would
                // throw FormatException here instead.
                IszrIdm.Common.UlozLog(zprava, zadost);

                Syvafen.IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                // The original exception is wrapped with the request code and the proxy, so
                // callers see EGONException rather than the raw service error.
                throw new EGONException("E249a", ex, zadost);
            }
            // Runs only after a successful call, storing the request together with the response.
            IszrIdm.Common.UlozLog(zprava, odpoved);

            IszrIdm.StatusType odpovedInfo_Status = new IszrIdm.StatusType();
            IszrIdm.StatusTypeVysledekDetail[] odpovedInfo_Status_VysledekDetail = null;
            // The response carries the status in proxy types, while the operational log expects
            // IDM types, so each detail is converted.
            if (odpoved.OdpovedInfo.Status.VysledekDetail != null)
            {
                odpovedInfo_Status_VysledekDetail = new IszrIdm.StatusTypeVysledekDetail[odpoved.OdpovedInfo.Status.VysledekDetail.Length];
                // The index starts at -1 and is increased before each store, so three details fill
                // slots 0, 1 and 2. The target array has the source's length, so every slot is
                // filled.
                int iStatusTypeVysledekDetail = -1;
                foreach (RuianVyhledejPrvekAdresniMisto2.StatusTypeVysledekDetail detailOdpovedi in odpoved.OdpovedInfo.Status.VysledekDetail)
                {
                    IszrIdm.StatusTypeVysledekDetail detailStatusu = new IszrIdm.StatusTypeVysledekDetail();
                    // The enum is converted by its numeric value, so this relies on both enums
                    // sharing the same underlying numbers.
                    detailStatusu.VysledekSubKod = (Syvafen.IDM.ISZR.VysledekSubKodType)detailOdpovedi.VysledekSubKod;
                    detailStatusu.VysledekPopis = detailOdpovedi.VysledekPopis;
                    iStatusTypeVysledekDetail = iStatusTypeVysledekDetail + 1;
                    odpovedInfo_Status_VysledekDetail[iStatusTypeVysledekDetail] = detailStatusu;
                }
            }
            odpovedInfo_Status.VysledekKod = (Syvafen.IDM.ISZR.VysledekKodType)odpoved.OdpovedInfo.Status.VysledekKod;
            // When the response had no details, VysledekDetail stays unset instead of being an
            // empty array.
            if (odpovedInfo_Status_VysledekDetail != null)
                odpovedInfo_Status.VysledekDetail = odpovedInfo_Status_VysledekDetail;
            IszrIdm.OdpovedInfoType odpovedInfo = new IszrIdm.OdpovedInfoType()
            {
                AgendaZadostId = odpoved.OdpovedInfo.AgendaZadostId,
                CasOdpovedi = odpoved.OdpovedInfo.CasOdpovedi,
                IszrZadostId = odpoved.OdpovedInfo.IszrZadostId,
                RegOdpovedId = odpoved.OdpovedInfo.RegOdpovedId,
                Status = odpovedInfo_Status
            };
            // Adds the response metadata and status to the log record that VytvorZadostInfoWS's
            // request belongs to.
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, odpovedInfo, false);


            // The result code is not checked here, so a response with an error status is still
            // returned, and the caller must inspect OdpovedInfo.Status itself.
            return odpoved;

        }
    }
}
