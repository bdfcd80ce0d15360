/*
 * Converts person records from two register response shapes, the AiseoCtiAifo2 and
 * AiseoCtiPodleUdaju2 namespaces, into the connector's own AiseoNET objects.
 * naplneniAtributuAiseoNetOsobaCtiAifo fills an existing AiseoNetOsoba from an AiseoCtiAifo2
 * response and hands each nested part to a small converter overloaded per source type. The
 * converters for addresses, places of birth, death and marriage, and related persons return null
 * for null input, so absent parts stay null in the result. Related persons carry their identifiers
 * through ZpracovaniCommon.DejAifo with the caller's mapaAifo. Delivery addresses may trigger a
 * further RuianCtiPrvekAdresniMisto lookup, which is why the authorization and login tokens travel
 * down through the helpers.
 */
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using System;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Fills the caller's aiseoNETOsoba in place and returns nothing. It reads
        /// osobaResponse.OsobaEO on nearly every line without a null check, so both osobaResponse
        /// and OsobaEO must be non-null. Properties guarded by a condition (parents, dates, stay
        /// period) keep whatever value the target already had when the condition fails. All other
        /// properties are overwritten, with null where the source part is null.
        /// </summary>
        private static void naplneniAtributuAiseoNetOsobaCtiAifo(Syvafen.KZR.ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AiseoNetOsoba aiseoNETOsoba, Syvafen.KZR.ISZR.AiseoCtiAifo2.AiseoCtiAifo2DataResponseV01TypeOsoba osobaResponse, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // The delivery address is the only step here that can call out with the tokens,
            // through naplneniDorucovaciAdresy and RuianCtiPrvekAdresniMisto; the pure field
            // copies around it need no tokens.
            aiseoNETOsoba.AdresaPobytu = naplneniAdresy(osobaResponse.OsobaEO.AdresaPob);
            aiseoNETOsoba.DorucovaciAdresa = naplneniDorucovaciAdresy(osobaResponse.OsobaEO.DAdresa, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.MistoNarozeni = naplneniMistaNarozeni(osobaResponse.OsobaEO.MistoNarozeni);
            aiseoNETOsoba.MistoUmrti = naplneniMistaUmrti(osobaResponse.OsobaEO.MistoUmrti);
            // When the response has no Rodice part, Matka and Otec are not assigned at all, so an
            // instance that is being refilled keeps its earlier parents.
            if (osobaResponse.OsobaEO.Rodice != null)
            {
                // Overload resolution picks the naplneniVazebniOsoby variant from the static types
                // of the Rodice member and of mapaAifo, which here is the AiseoCtiAifo2 map type.
                aiseoNETOsoba.Matka = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Matka, mapaAifo, autorizacniToken, prihlasovaciToken);
                aiseoNETOsoba.Otec = naplneniVazebniOsoby(osobaResponse.OsobaEO.Rodice.Otec, mapaAifo, autorizacniToken, prihlasovaciToken);
            }
            aiseoNETOsoba.Zpusobilost = naplneniZpusobilosti(osobaResponse.OsobaEO.Zpusobilost);
            // naplneniDeti receives the whole OsobaEO rather than one sub-object. It also gets the
            // map and both tokens, so children can have their identifiers translated and their
            // addresses resolved like the parents.
            aiseoNETOsoba.Deti = naplneniDeti(osobaResponse.OsobaEO, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.PartMan = naplneniPartMan(osobaResponse.OsobaEO.Partner, mapaAifo, autorizacniToken, prihlasovaciToken);
            aiseoNETOsoba.Opatrovnik = naplneniOpatrovnik(osobaResponse.OsobaEO.Opatrovnik);
            // The original-value helpers (partner, first name, surname, birth surname) also take
            // the whole OsobaEO and work out for themselves which parts they need.
            aiseoNETOsoba.PartManPuvodni = naplneniPartManPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.OsobaDatumy = naplneniOsobaDatumy(osobaResponse.OsobaEO.Datumy);
            aiseoNETOsoba.JmenoPuvodni = naplneniJmenoPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.PrijmeniPuvodni = naplneniPrijmeniPuvodni(osobaResponse.OsobaEO);
            aiseoNETOsoba.RodnePrijmeniPuvodni = naplneniRodnePrijmeniPuvodni(osobaResponse.OsobaEO);
            // Name fields are copied as delivered, with no trimming or null substitution.
            aiseoNETOsoba.Jmeno = osobaResponse.OsobaEO.Jmeno;
            aiseoNETOsoba.Prijmeni = osobaResponse.OsobaEO.Prijmeni;
            // The companion Specified flag tells whether the date was present in the response.
            // When it is false, the target keeps its previous DatumNarozeni instead of receiving
            // the default value of the date field.
            if (osobaResponse.OsobaEO.DatumNarozeniSpecified)
            {
                aiseoNETOsoba.DatumNarozeni = osobaResponse.OsobaEO.DatumNarozeni;
            }
            if (osobaResponse.OsobaEO.DatumUmrtiSpecified)
            {
                aiseoNETOsoba.DatumUmrti = osobaResponse.OsobaEO.DatumUmrti;
            }
            // One variable serves both parses. TryParse overwrites it on every call, on failure
            // with default(DateTime), so nothing carries over from the first parse into the
            // second.
            DateTime result = default(DateTime);
            // AdresaDatumy is checked first because && short-circuits; without the check TPCRDo
            // would be read through a null reference. TryParse uses the current culture, and text
            // it cannot read, such as "neuvedeno" or null, simply leaves PobytDo unchanged.
            if ((osobaResponse.OsobaEO.AdresaDatumy != null) && DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCRDo, out result))
            {
                aiseoNETOsoba.PobytDo = result;
            }
            // Same rule for the start of the stay. The two ends are parsed independently, so one
            // can be set while the other stays unchanged.
            if ((osobaResponse.OsobaEO.AdresaDatumy != null) && DateTime.TryParse(osobaResponse.OsobaEO.AdresaDatumy.TPCROd, out result))
            {
                aiseoNETOsoba.PobytOd = result;
            }
            // The remaining scalar fields are copied one to one, with codes and texts taken
            // exactly as the response delivers them.
            aiseoNETOsoba.Pohlavi = osobaResponse.OsobaEO.Pohlavi;
            aiseoNETOsoba.ProhlUmr = osobaResponse.OsobaEO.ProhlUmr;
            aiseoNETOsoba.RodneCislo = osobaResponse.OsobaEO.RodneCislo;
            aiseoNETOsoba.RodnePrijmeni = osobaResponse.OsobaEO.RodnePrijmeni;
            aiseoNETOsoba.RodStavKod = osobaResponse.OsobaEO.RodStavKod;
            aiseoNETOsoba.RodStavPl = osobaResponse.OsobaEO.RodStavPl;
            aiseoNETOsoba.RodStavTxt = osobaResponse.OsobaEO.RodStavTxt;
            // Same Specified pattern as the birth and death dates: StavOsobyDo is assigned only
            // when the response marks it present.
            if (osobaResponse.OsobaEO.StavOsobyDoSpecified)
            {
                aiseoNETOsoba.StavOsobyDo = osobaResponse.OsobaEO.StavOsobyDo;
            }
            aiseoNETOsoba.StObcanKod = osobaResponse.OsobaEO.StObcanKod;
            aiseoNETOsoba.StObcanKodCSU = osobaResponse.OsobaEO.StObcanKodCSU;
            aiseoNETOsoba.StObcanTxt = osobaResponse.OsobaEO.StObcanTxt;
            aiseoNETOsoba.TypPobytuKod = osobaResponse.OsobaEO.TypPobytuKod;
            aiseoNETOsoba.TypPobytuTxt = osobaResponse.OsobaEO.TypPobytuTxt;
            // The death-related fields UmrCJ through UmrPlatnost are copied without conversion or
            // presence checks, so they may be null.
            aiseoNETOsoba.UmrCJ = osobaResponse.OsobaEO.UmrCJ;
            aiseoNETOsoba.UmrDatNPM = osobaResponse.OsobaEO.UmrDatNPM;
            aiseoNETOsoba.UmrInterval = osobaResponse.OsobaEO.UmrInterval;
            aiseoNETOsoba.UmrPlatnost = osobaResponse.OsobaEO.UmrPlatnost;
        }

        /// <summary>
        /// Converts an AiseoCtiAifo2 address to AiseoNETAdresa. Null input gives null output, and
        /// callers store that null directly in AdresaPobytu.
        /// </summary>
        private static AiseoNETAdresa naplneniAdresy(Syvafen.KZR.ISZR.AiseoCtiAifo2.AdresaEOType adresa)
        {
            if (adresa != null)
            {
                // Every field is copied by name with no validation, trimming or defaulting. A
                // field left null in the source stays null in the result.
                return new AiseoNETAdresa
                {
                    AdrStatutKod = adresa.AdrStatutKod,
                    AdrStatutTxt = adresa.AdrStatutTxt,
                    CisDomu = adresa.CisDomu,
                    CisDomuDruh = adresa.CisDomuDruh,
                    CisO = adresa.CisO,
                    CisOZnak = adresa.CisOZnak,
                    CObecKod = adresa.CObecKod,
                    CObecKodCSU = adresa.CObecKodCSU,
                    CObecTxt = adresa.CObecTxt,
                    MCObecKod = adresa.MCObecKod,
                    MCObecKodCSU = adresa.MCObecKodCSU,
                    MCObecTxt = adresa.MCObecTxt,
                    ObecKod = adresa.ObecKod,
                    ObecKodCSU = adresa.ObecKodCSU,
                    ObecTxt = adresa.ObecTxt,
                    OkresKod = adresa.OkresKod,
                    OkresKodCSU = adresa.OkresKodCSU,
                    OkresTxt = adresa.OkresTxt,
                    PSC = adresa.PSC,
                    SpObecKod = adresa.SpObecKod,
                    SpObecKodCSU = adresa.SpObecKodCSU,
                    SpObecTxt = adresa.SpObecTxt,
                    TypPobytuKod = adresa.TypPobytuKod,
                    TypPobytuOd = adresa.TypPobytuOd,
                    TypPobytuTxt = adresa.TypPobytuTxt,
                    UliceKod = adresa.UliceKod,
                    UliceTxt = adresa.UliceTxt
                };
            }
            else
            {
               // Returning null instead of an empty AiseoNETAdresa is what lets consumers tell a
               // missing address from an empty one.
               return null;
            }

        }

        /// <summary>
        /// The same conversion for the AiseoCtiPodleUdaju2 address type. The two bodies are
        /// identical field lists, so a field added to only one of them stays missing for the other
        /// source.
        /// </summary>
        private static AiseoNETAdresa naplneniAdresy(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.AdresaEOType adresa)
        {
            if (adresa != null)
            {
                // Field-by-field copy, the same as the AiseoCtiAifo2 variant.
                return new AiseoNETAdresa
                {
                    AdrStatutKod = adresa.AdrStatutKod,
                    AdrStatutTxt = adresa.AdrStatutTxt,
                    CisDomu = adresa.CisDomu,
                    CisDomuDruh = adresa.CisDomuDruh,
                    CisO = adresa.CisO,
                    CisOZnak = adresa.CisOZnak,
                    CObecKod = adresa.CObecKod,
                    CObecKodCSU = adresa.CObecKodCSU,
                    CObecTxt = adresa.CObecTxt,
                    MCObecKod = adresa.MCObecKod,
                    MCObecKodCSU = adresa.MCObecKodCSU,
                    MCObecTxt = adresa.MCObecTxt,
                    ObecKod = adresa.ObecKod,
                    ObecKodCSU = adresa.ObecKodCSU,
                    ObecTxt = adresa.ObecTxt,
                    OkresKod = adresa.OkresKod,
                    OkresKodCSU = adresa.OkresKodCSU,
                    OkresTxt = adresa.OkresTxt,
                    PSC = adresa.PSC,
                    SpObecKod = adresa.SpObecKod,
                    SpObecKodCSU = adresa.SpObecKodCSU,
                    SpObecTxt = adresa.SpObecTxt,
                    TypPobytuKod = adresa.TypPobytuKod,
                    TypPobytuOd = adresa.TypPobytuOd,
                    TypPobytuTxt = adresa.TypPobytuTxt,
                    UliceKod = adresa.UliceKod,
                    UliceTxt = adresa.UliceTxt
                };
            }
            else
            {
               // Null in, null out, the same as the AiseoCtiAifo2 variant.
               return null;
            }

        }

        /// <summary>
        /// Builds a delivery address from an AiseoCtiAifo2 DAdresaEOType. DAdr is either a
        /// whole-number identifier, which is resolved into a structured address, or free text,
        /// which is kept as is.
        /// </summary>
        private static AiseoNETDorucovaciAdresa naplneniDorucovaciAdresy(Syvafen.KZR.ISZR.AiseoCtiAifo2.DAdresaEOType adresa, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (adresa != null)
            {
                AiseoNETDorucovaciAdresa dorucovaciAdresa = new AiseoNETDorucovaciAdresa();
                // int.TryParse with default settings accepts optional surrounding whitespace and a
                // sign. "12345" therefore goes to the lookup, while "Náměstí 1" or a value beyond
                // int range such as "3000000000" falls to the text branch. A null DAdr also fails
                // the parse.
                if (int.TryParse(adresa.DAdr, out int aifo))
                {
                    // Only this branch calls out, passing the parsed number, the authorization
                    // token, a true flag and the login token. DorucovaciAdresa stays unset here,
                    // so exactly one of the two representations is filled.
                    dorucovaciAdresa.DorucovaciStrukturovana = RuianCtiPrvekAdresniMisto(aifo, autorizacniToken, true, prihlasovaciToken);
                }
                else
                {
                    // The raw text is stored unchanged, and a null DAdr ends up here as a null
                    // DorucovaciAdresa.
                    dorucovaciAdresa.DorucovaciAdresa = adresa.DAdr;
                }
                // Type and validity bounds are copied in both branches, whatever form the address
                // itself took.
                dorucovaciAdresa.DorucovaciAdresaTyp = adresa.DAdrTyp;
                dorucovaciAdresa.DorucovaciAdresaOd = adresa.DAdrOd;
                dorucovaciAdresa.DorucovaciAdresaDo = adresa.DAdrDo;

                return dorucovaciAdresa;
            }
            else
            {
                // No delivery part means a null DorucovaciAdresa on the person, and no lookup is
                // made.
                return null;
            }

        }

        /// <summary>
        /// Same logic for the AiseoCtiPodleUdaju2 type, so a change to the parsing rule has to be
        /// made in both variants to keep them consistent.
        /// </summary>
        private static AiseoNETDorucovaciAdresa naplneniDorucovaciAdresy(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.DAdresaEOType adresa, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (adresa != null)
            {
                AiseoNETDorucovaciAdresa dorucovaciAdresa = new AiseoNETDorucovaciAdresa();
                // A whole-number DAdr is resolved through the lookup; anything else is stored as
                // text.
                if (int.TryParse(adresa.DAdr, out int aifo))
                {
                    dorucovaciAdresa.DorucovaciStrukturovana = RuianCtiPrvekAdresniMisto(aifo, autorizacniToken, true, prihlasovaciToken);
                }
                else
                {
                    dorucovaciAdresa.DorucovaciAdresa = adresa.DAdr;
                }
                dorucovaciAdresa.DorucovaciAdresaTyp = adresa.DAdrTyp;
                dorucovaciAdresa.DorucovaciAdresaOd = adresa.DAdrOd;
                dorucovaciAdresa.DorucovaciAdresaDo = adresa.DAdrDo;

                return dorucovaciAdresa;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// Maps an AiseoCtiPodleUdaju2 birth place onto the shared AiseoNETMistoNarozeniUmrti,
        /// dropping the MN prefix so birth and death places share one target shape.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaNarozeni(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MistoNarEOType mistoNarozeni)
        {
            if (mistoNarozeni != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoNarozeni.MNObecKod,
                    ObecKodCSU = mistoNarozeni.MNObecKodCSU,
                    ObecTxt = mistoNarozeni.MNObecTxt,
                    OkresKod = mistoNarozeni.MNOkresKod,
                    OkresKodCSU = mistoNarozeni.MNOkresKodCSU,
                    OkresTxt = mistoNarozeni.MNOkresTxt,
                    StatKod = mistoNarozeni.MNStatKod,
                    StatKodCSU = mistoNarozeni.MNStatKodCSU,
                    StatTxt = mistoNarozeni.MNStatTxt
                };
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// AiseoCtiAifo2 twin of the birth-place conversion, with the same MN-prefixed fields and
        /// the same null handling.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaNarozeni(Syvafen.KZR.ISZR.AiseoCtiAifo2.MistoNarEOType mistoNarozeni)
        {
            if (mistoNarozeni != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoNarozeni.MNObecKod,
                    ObecKodCSU = mistoNarozeni.MNObecKodCSU,
                    ObecTxt = mistoNarozeni.MNObecTxt,
                    OkresKod = mistoNarozeni.MNOkresKod,
                    OkresKodCSU = mistoNarozeni.MNOkresKodCSU,
                    OkresTxt = mistoNarozeni.MNOkresTxt,
                    StatKod = mistoNarozeni.MNStatKod,
                    StatKodCSU = mistoNarozeni.MNStatKodCSU,
                    StatTxt = mistoNarozeni.MNStatTxt
                };
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Death places use the same target type as birth places, read from MU-prefixed fields. All
        /// nine obec, okres and stat fields are filled.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaUmrti(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MistoUmrEOType mistoUmrti)
        {
            if (mistoUmrti != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoUmrti.MUObecKod,
                    ObecKodCSU = mistoUmrti.MUObecKodCSU,
                    ObecTxt = mistoUmrti.MUObecTxt,
                    OkresKod = mistoUmrti.MUOkresKod,
                    OkresKodCSU = mistoUmrti.MUOkresKodCSU,
                    OkresTxt = mistoUmrti.MUOkresTxt,
                    StatKod = mistoUmrti.MUStatKod,
                    StatKodCSU = mistoUmrti.MUStatKodCSU,
                    StatTxt = mistoUmrti.MUStatTxt
                };
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// AiseoCtiAifo2 twin of the death-place conversion.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaUmrti(Syvafen.KZR.ISZR.AiseoCtiAifo2.MistoUmrEOType mistoUmrti)
        {
            if (mistoUmrti != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoUmrti.MUObecKod,
                    ObecKodCSU = mistoUmrti.MUObecKodCSU,
                    ObecTxt = mistoUmrti.MUObecTxt,
                    OkresKod = mistoUmrti.MUOkresKod,
                    OkresKodCSU = mistoUmrti.MUOkresKodCSU,
                    OkresTxt = mistoUmrti.MUOkresTxt,
                    StatKod = mistoUmrti.MUStatKod,
                    StatKodCSU = mistoUmrti.MUStatKodCSU,
                    StatTxt = mistoUmrti.MUStatTxt
                };
            }
            else
            {
                return null;
            }
        }
        /// <summary>
        /// Reuses the birth/death place type for the place of a marriage. Only municipality and
        /// state are available, so the three Okres properties stay at their defaults. Note the
        /// source casing ManzObecKodCsu for the municipality code.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaPartMan(Syvafen.KZR.ISZR.AiseoCtiAifo2.MistoManzEOType mistoManz)
        {
            if (mistoManz != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoManz.ManzObecKod,
                    ObecKodCSU = mistoManz.ManzObecKodCsu,
                    ObecTxt = mistoManz.ManzObec,
                    StatKod = mistoManz.ManzStatKod,
                    StatKodCSU = mistoManz.ManzStatKodCSU,
                    StatTxt = mistoManz.ManzStat
                };
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Partnership variant: the municipality fields come from PartZ-prefixed members and the
        /// state fields from Part-prefixed ones. The Okres properties again stay unset.
        /// </summary>
        private static AiseoNETMistoNarozeniUmrti naplneniMistaPartMan(Syvafen.KZR.ISZR.AiseoCtiAifo2.MistoPartEOType mistoManz)
        {
            if (mistoManz != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoManz.PartZObecKod,
                    ObecKodCSU = mistoManz.PartZObecKodCSU,
                    ObecTxt = mistoManz.PartZObec,
                    StatKod = mistoManz.PartStatKod,
                    StatKodCSU = mistoManz.PartStatKodCSU,
                    StatTxt = mistoManz.PartStat
                };
            }
            else
            {
                return null;
            }
        }

        // Funkce pro Systemový čtenář - ne Aifo
        private static AiseoNETMistoNarozeniUmrti naplneniMistaPartMan(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MistoManzEOType mistoManz)
        {
            // The same marriage-place mapping as the AiseoCtiAifo2 variant, including the unset
            // Okres properties.
            if (mistoManz != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoManz.ManzObecKod,
                    ObecKodCSU = mistoManz.ManzObecKodCsu,
                    ObecTxt = mistoManz.ManzObec,
                    StatKod = mistoManz.ManzStatKod,
                    StatKodCSU = mistoManz.ManzStatKodCSU,
                    StatTxt = mistoManz.ManzStat
                };
            }
            else
            {
                return null;
            }
        }


        // Funkce pro Systemový čtenář - ne Aifo
        private static AiseoNETMistoNarozeniUmrti naplneniMistaPartMan(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MistoPartEOType mistoManz)
        {
            // The same partnership-place mapping as the AiseoCtiAifo2 variant, PartZ and Part
            // prefixes included.
            if (mistoManz != null)
            {
                return new AiseoNETMistoNarozeniUmrti
                {
                    ObecKod = mistoManz.PartZObecKod,
                    ObecKodCSU = mistoManz.PartZObecKodCSU,
                    ObecTxt = mistoManz.PartZObec,
                    StatKod = mistoManz.PartStatKod,
                    StatKodCSU = mistoManz.PartStatKodCSU,
                    StatTxt = mistoManz.PartStat
                };
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Builds a related person from an AiseoCtiPodleUdaju2 mother record, translating its
        /// identifier through an AiseoCtiPodleUdaju2 map. The overloads below repeat this body for
        /// every combination of source namespace, mother or father record, and map type.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MatkaEOType matka, Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (matka != null)
            {
                AiseoNETVazebniOsoba rodic = new AiseoNETVazebniOsoba();
                // Aifo is nullable in the source and read through .Value, so both the map and the
                // value must be present. Otherwise the result's Aifo keeps its default, while the
                // other fields are still filled.
                if ((mapaAifo != null) && (matka.Aifo != null))
                {
                    // The identifier is not copied directly. DejAifo looks it up with the map, so
                    // the stored value depends on the entries in mapaAifo.
                    rodic.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, matka.Aifo.Value);
                }
                if (matka.DatumNarozeniSpecified)
                {
                    rodic.DatumNarozeni = matka.DatumNarozeni;
                }
                rodic.Jmeno = matka.Jmeno;
                rodic.Prijmeni = matka.Prijmeni;
                rodic.RodneCislo = matka.RodneCislo;
                rodic.RodnePrijmeni = matka.RodnePrijmeni;
                // Nested addresses reuse the shared converters. A numeric delivery address here
                // causes its own lookup with the same tokens.
                rodic.AdresaPobytu = naplneniAdresy(matka.Adresa);
                rodic.DorucovaciAdresa = naplneniDorucovaciAdresy(matka.DAdresa, autorizacniToken, prihlasovaciToken);
                return rodic;
            }
            else
            {
               return null;
            }

        }

        /// <summary>
        /// Same mother conversion, but with the unqualified MapaAifoType, a different type from the
        /// namespace-qualified map. Which overload runs depends only on the map type the caller
        /// holds.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MatkaEOType matka, MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (matka != null)
            {
                AiseoNETVazebniOsoba rodic = new AiseoNETVazebniOsoba();
                if ((mapaAifo != null) && (matka.Aifo != null))
                {
                    rodic.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, matka.Aifo.Value);
                }
                if (matka.DatumNarozeniSpecified)
                {
                    rodic.DatumNarozeni = matka.DatumNarozeni;
                }
                rodic.Jmeno = matka.Jmeno;
                rodic.Prijmeni = matka.Prijmeni;
                rodic.RodneCislo = matka.RodneCislo;
                rodic.RodnePrijmeni = matka.RodnePrijmeni;
                rodic.AdresaPobytu = naplneniAdresy(matka.Adresa);
                rodic.DorucovaciAdresa = naplneniDorucovaciAdresy(matka.DAdresa, autorizacniToken, prihlasovaciToken);
                return rodic;
            }
            else
            {
               return null;
            }

        }

        /// <summary>
        /// AiseoCtiAifo2 mother record with the AiseoCtiAifo2 map. This is the variant the Rodice
        /// branch of the main method uses when its static types match.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiAifo2.MatkaEOType matka, Syvafen.KZR.ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (matka != null)
            {
                AiseoNETVazebniOsoba rodic = new AiseoNETVazebniOsoba();
                if ((mapaAifo != null) && (matka.Aifo != null))
                {
                    rodic.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, matka.Aifo.Value);
                }
                if (matka.DatumNarozeniSpecified)
                {
                    rodic.DatumNarozeni = matka.DatumNarozeni;
                }
                rodic.Jmeno = matka.Jmeno;
                rodic.Prijmeni = matka.Prijmeni;
                rodic.RodneCislo = matka.RodneCislo;
                rodic.RodnePrijmeni = matka.RodnePrijmeni;
                rodic.AdresaPobytu = naplneniAdresy(matka.Adresa);
                rodic.DorucovaciAdresa = naplneniDorucovaciAdresy(matka.DAdresa, autorizacniToken, prihlasovaciToken);
                return rodic;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// AiseoCtiAifo2 mother record paired with the unqualified MapaAifoType.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiAifo2.MatkaEOType matka, MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (matka != null)
            {
                AiseoNETVazebniOsoba rodic = new AiseoNETVazebniOsoba();
                if ((mapaAifo != null) && (matka.Aifo != null))
                {
                    rodic.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, matka.Aifo.Value);
                }
                if (matka.DatumNarozeniSpecified)
                {
                    rodic.DatumNarozeni = matka.DatumNarozeni;
                }
                rodic.Jmeno = matka.Jmeno;
                rodic.Prijmeni = matka.Prijmeni;
                rodic.RodneCislo = matka.RodneCislo;
                rodic.RodnePrijmeni = matka.RodnePrijmeni;
                rodic.AdresaPobytu = naplneniAdresy(matka.Adresa);
                rodic.DorucovaciAdresa = naplneniDorucovaciAdresy(matka.DAdresa, autorizacniToken, prihlasovaciToken);
                return rodic;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// Father record from AiseoCtiPodleUdaju2 with the unqualified map. The steps match the
        /// mother variants, including the Aifo guard and the Specified check on the birth date.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.OtecEOType otec, MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (otec != null)
            {
                AiseoNETVazebniOsoba predek = new AiseoNETVazebniOsoba();

                if ((mapaAifo != null) && (otec.Aifo != null))
                {
                    predek.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, otec.Aifo.Value);
                }
                if (otec.DatumNarozeniSpecified)
                {
                    predek.DatumNarozeni = otec.DatumNarozeni;
                }
                predek.Jmeno = otec.Jmeno;
                predek.Prijmeni = otec.Prijmeni;
                predek.RodneCislo = otec.RodneCislo;
                predek.RodnePrijmeni = otec.RodnePrijmeni;
                predek.AdresaPobytu = naplneniAdresy(otec.Adresa);
                predek.DorucovaciAdresa = naplneniDorucovaciAdresy(otec.DAdresa, autorizacniToken, prihlasovaciToken);
                return predek;
            }
            else
            {
               return null;
            }

        }

        /// <summary>
        /// AiseoCtiAifo2 father record with the unqualified map.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiAifo2.OtecEOType otec, MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (otec != null)
            {
                AiseoNETVazebniOsoba predek = new AiseoNETVazebniOsoba();

                if ((mapaAifo != null) && (otec.Aifo != null))
                {
                    predek.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, otec.Aifo.Value);
                }
                if (otec.DatumNarozeniSpecified)
                {
                    predek.DatumNarozeni = otec.DatumNarozeni;
                }
                predek.Jmeno = otec.Jmeno;
                predek.Prijmeni = otec.Prijmeni;
                predek.RodneCislo = otec.RodneCislo;
                predek.RodnePrijmeni = otec.RodnePrijmeni;
                predek.AdresaPobytu = naplneniAdresy(otec.Adresa);
                predek.DorucovaciAdresa = naplneniDorucovaciAdresy(otec.DAdresa, autorizacniToken, prihlasovaciToken);
                return predek;
            }
            else
            {
               return null;
            }

        }

        /// <summary>
        /// AiseoCtiAifo2 father record with the AiseoCtiAifo2 map, the pairing that matches the
        /// Otec call in the main method.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiAifo2.OtecEOType otec, Syvafen.KZR.ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (otec != null)
            {
                AiseoNETVazebniOsoba predek = new AiseoNETVazebniOsoba();

                if ((mapaAifo != null) && (otec.Aifo != null))
                {
                    predek.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, otec.Aifo.Value);
                }
                if (otec.DatumNarozeniSpecified)
                {
                    predek.DatumNarozeni = otec.DatumNarozeni;
                }
                predek.Jmeno = otec.Jmeno;
                predek.Prijmeni = otec.Prijmeni;
                predek.RodneCislo = otec.RodneCislo;
                predek.RodnePrijmeni = otec.RodnePrijmeni;
                predek.AdresaPobytu = naplneniAdresy(otec.Adresa);
                predek.DorucovaciAdresa = naplneniDorucovaciAdresy(otec.DAdresa, autorizacniToken, prihlasovaciToken);
                return predek;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// AiseoCtiPodleUdaju2 father record with its own namespace's map.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.OtecEOType otec, Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (otec != null)
            {
                AiseoNETVazebniOsoba predek = new AiseoNETVazebniOsoba();

                if ((mapaAifo != null) && (otec.Aifo != null))
                {
                    predek.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, otec.Aifo.Value);
                }
                if (otec.DatumNarozeniSpecified)
                {
                    predek.DatumNarozeni = otec.DatumNarozeni;
                }
                predek.Jmeno = otec.Jmeno;
                predek.Prijmeni = otec.Prijmeni;
                predek.RodneCislo = otec.RodneCislo;
                predek.RodnePrijmeni = otec.RodnePrijmeni;
                predek.AdresaPobytu = naplneniAdresy(otec.Adresa);
                predek.DorucovaciAdresa = naplneniDorucovaciAdresy(otec.DAdresa, autorizacniToken, prihlasovaciToken);
                return predek;
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// Builds one related person from a partner record that can hold a spouse (ManzelManzelka),
        /// a registered partner (PartnerPartnerka), or both. Address and delivery address come from
        /// the partner record itself, not from either sub-record.
        /// </summary>
        private static AiseoNETVazebniOsoba naplneniVazebniOsoby(Syvafen.KZR.ISZR.AiseoCtiAifo2.PartnerEOType partner, MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            if (partner != null)
            {
                AiseoNETVazebniOsoba partnerVazebniOsoba = new AiseoNETVazebniOsoba();

                // The spouse block fills identity fields only. Its Aifo again depends on both the
                // map and the value being present.
                if ((partner.ManzelManzelka != null))
                {
                    if ((mapaAifo != null) && (partner.ManzelManzelka.Aifo != null))
                    {
                        partnerVazebniOsoba.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, partner.ManzelManzelka.Aifo.Value);
                    }
                    if (partner.ManzelManzelka.DatumNarozeniSpecified)
                    {
                        partnerVazebniOsoba.DatumNarozeni = partner.ManzelManzelka.DatumNarozeni;
                    }
                    partnerVazebniOsoba.Jmeno = partner.ManzelManzelka.Jmeno;
                    partnerVazebniOsoba.Prijmeni = partner.ManzelManzelka.Prijmeni;
                    partnerVazebniOsoba.RodneCislo = partner.ManzelManzelka.RodneCislo;
                    partnerVazebniOsoba.RodnePrijmeni = partner.ManzelManzelka.RodnePrijmeni;
                }

                // Runs after the spouse block and writes into the same object. When both
                // sub-records exist, PartnerPartnerka's names and birth number replace the
                // spouse's. Aifo and DatumNarozeni are replaced only if that sub-record supplies
                // them, so the result can mix values from both.
                if ((partner.PartnerPartnerka != null))
                {
                    if ((mapaAifo != null) && (partner.PartnerPartnerka.Aifo != null))
                    {
                        partnerVazebniOsoba.Aifo = ZpracovaniCommon.DejAifo(mapaAifo, partner.PartnerPartnerka.Aifo.Value);
                    }
                    if (partner.PartnerPartnerka.DatumNarozeniSpecified)
                    {
                        partnerVazebniOsoba.DatumNarozeni = partner.PartnerPartnerka.DatumNarozeni;
                    }
                    partnerVazebniOsoba.Jmeno = partner.PartnerPartnerka.Jmeno;
                    partnerVazebniOsoba.Prijmeni = partner.PartnerPartnerka.Prijmeni;
                    partnerVazebniOsoba.RodneCislo = partner.PartnerPartnerka.RodneCislo;
                    partnerVazebniOsoba.RodnePrijmeni = partner.PartnerPartnerka.RodnePrijmeni;
                }
                // Addresses are filled even when neither sub-record exists, so a partner record
                // with only addresses still yields a non-null person with empty identity fields.
                partnerVazebniOsoba.AdresaPobytu = naplneniAdresy(partner.Adresa);
                partnerVazebniOsoba.DorucovaciAdresa = naplneniDorucovaciAdresy(partner.Dadresa, autorizacniToken, prihlasovaciToken);
                return partnerVazebniOsoba;
            }
            else
            {
                // A null partner record gives null, and no address lookups are made.
                return null;
            }

        }
    }
}
