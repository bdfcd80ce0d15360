/*
 * Turns person records from two ISZR response shapes, AiseoCtiAifo2 and AiseoCtiPodleUdaju2, into
 * the connector's Business.AiseoNET objects: spouse or partner, children, legal capacity, status
 * dates, earlier names and surnames, guardian and former unions. Each namespace has its own
 * generated types, and an AIFO map comes either as ISZR.MapaAifoType or as a namespace-local
 * MapaAifoType, so most mappers exist as parallel overloads with identical bodies, and a change to
 * one must be repeated in its siblings. Every method is static, keeps no state, and builds a fresh
 * result from its source. Single-object mappers return null for null input, while list mappers
 * return an empty list when the source collection is null. The two tokens pass untouched down to
 * naplneniDorucovaciAdresy, the only callee here that receives them.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector.Business;
using System.Collections.Generic;

namespace Syvafen.KZR.Connector
{
    partial class Service
    {
        /// <summary>
        /// Načtení vazebních osob
        /// </summary>
        /// <param name="partner">parner EO tyře</param>
        /// <param name="autorizacniToken">Autizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETVazebniOsoba naplneniVazebniOsoby(ISZR.AiseoCtiAifo2.PartnerEOType partner, ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // A null partner short-circuits to null, so no address helper is called and no AIFO
            // lookup happens.
            if (partner != null)
            {
                // One result object takes either the spouse block or the partner block, because
                // both blocks write the same set of properties.
                Business.AiseoNETVazebniOsoba vazebni = new Business.AiseoNETVazebniOsoba();

                // Spouse data is copied first. If the partner block below is also present, its
                // Jmeno, Prijmeni, RodneCislo and RodnePrijmeni replace these values, while Aifo
                // and DatumNarozeni are replaced only when the partner carries them. For example,
                // a spouse with a specified birth date and a partner without one leaves the
                // spouse's date on the result.
                if (partner.ManzelManzelka != null)
                {
                    // Both checks are needed. Without a map there is nothing to resolve against,
                    // and the .Value access below requires a non-null Aifo.
                    if ((mapaAifo != null) && (partner.ManzelManzelka.Aifo != null))
                    {
                        // The raw AIFO from the response goes to DejAifo together with the map,
                        // and the result stores whatever DejAifo returns, not the response value.
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.ManzelManzelka.Aifo.Value);
                    }
                    // The Specified flag tells whether the date was present in the message. When
                    // it is false, DatumNarozeni on the result keeps the value it had when the
                    // object was created.
                    if (partner.ManzelManzelka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.ManzelManzelka.DatumNarozeni;
                    }
                    // Name and birth-number fields are copied as they are, nulls included, with no
                    // trimming or validation.
                    vazebni.Jmeno = partner.ManzelManzelka.Jmeno;
                    vazebni.Prijmeni = partner.ManzelManzelka.Prijmeni;
                    vazebni.RodneCislo = partner.ManzelManzelka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.ManzelManzelka.RodnePrijmeni;
                }

                // This block runs after the spouse block and writes the same properties. When a
                // response carries both, the partner's values win wherever this block assigns
                // them.
                if (partner.PartnerPartnerka != null)
                {
                    if ((mapaAifo != null) && (partner.PartnerPartnerka.Aifo != null))
                    {
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.PartnerPartnerka.Aifo.Value);
                    }
                    if (partner.PartnerPartnerka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.PartnerPartnerka.DatumNarozeni;
                    }
                    vazebni.Jmeno = partner.PartnerPartnerka.Jmeno;
                    vazebni.Prijmeni = partner.PartnerPartnerka.Prijmeni;
                    vazebni.RodneCislo = partner.PartnerPartnerka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.PartnerPartnerka.RodnePrijmeni;
                }

                // Both addresses come from the outer PartnerEOType, not from the spouse or partner
                // sub-element, so they are filled even when neither sub-element is present.
                vazebni.AdresaPobytu = naplneniAdresy(partner.Adresa);
                // Dadresa feeds the delivery address, and this is the only call in the method that
                // uses the tokens.
                vazebni.DorucovaciAdresa = naplneniDorucovaciAdresy(partner.Dadresa, autorizacniToken, prihlasovaciToken);

                // The returned object can have every person field unset when both sub-elements are
                // null, but its addresses are still mapped.
                return vazebni;
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení vazebních osob
        /// </summary>
        /// <param name="partner">partner EO tyře</param>
        /// <param name="autorizacniToken">Autizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETVazebniOsoba naplneniVazebniOsoby(ISZR.AiseoCtiPodleUdaju2.PartnerEOType partner, ISZR.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // This overload does the same mapping for AiseoCtiPodleUdaju2 partners, using the
            // shared ISZR.MapaAifoType map. A null partner gives null.
            if (partner != null)
            {
                Business.AiseoNETVazebniOsoba vazebni = new Business.AiseoNETVazebniOsoba();

                if (partner.ManzelManzelka != null)
                {
                    if ((mapaAifo != null) && (partner.ManzelManzelka.Aifo != null))
                    {
                        // DejAifo receives ISZR.MapaAifoType here, so it has to accept that map
                        // type as well as the namespace-local ones.
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.ManzelManzelka.Aifo.Value);
                    }
                    if (partner.ManzelManzelka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.ManzelManzelka.DatumNarozeni;
                    }
                    vazebni.Jmeno = partner.ManzelManzelka.Jmeno;
                    vazebni.Prijmeni = partner.ManzelManzelka.Prijmeni;
                    vazebni.RodneCislo = partner.ManzelManzelka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.ManzelManzelka.RodnePrijmeni;
                }

                // As in the sibling overloads, values the partner block writes overwrite the
                // spouse values set above.
                if (partner.PartnerPartnerka != null)
                {
                    if ((mapaAifo != null) && (partner.PartnerPartnerka.Aifo != null))
                    {
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.PartnerPartnerka.Aifo.Value);
                    }
                    if (partner.PartnerPartnerka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.PartnerPartnerka.DatumNarozeni;
                    }
                    vazebni.Jmeno = partner.PartnerPartnerka.Jmeno;
                    vazebni.Prijmeni = partner.PartnerPartnerka.Prijmeni;
                    vazebni.RodneCislo = partner.PartnerPartnerka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.PartnerPartnerka.RodnePrijmeni;
                }

                // The addresses again come from the outer element and are mapped regardless of
                // which sub-element was filled.
                vazebni.AdresaPobytu = naplneniAdresy(partner.Adresa);
                vazebni.DorucovaciAdresa = naplneniDorucovaciAdresy(partner.Dadresa, autorizacniToken, prihlasovaciToken);

                return vazebni;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Načtení vazebních osob
        /// </summary>
        /// <param name="partner">partner EO tyře</param>
        /// <param name="autorizacniToken">Autizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETVazebniOsoba naplneniVazebniOsoby(ISZR.AiseoCtiPodleUdaju2.PartnerEOType partner, ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // This overload differs from the previous one only in taking the namespace-local
            // AiseoCtiPodleUdaju2.MapaAifoType, so the two bodies have to be kept in step.
            if (partner != null)
            {
                Business.AiseoNETVazebniOsoba vazebni = new Business.AiseoNETVazebniOsoba();

                if (partner.ManzelManzelka != null)
                {
                    if ((mapaAifo != null) && (partner.ManzelManzelka.Aifo != null))
                    {
                        // The Aifo is resolved through the namespace-local map type, under the
                        // same null guards as the other overloads.
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.ManzelManzelka.Aifo.Value);
                    }
                    if (partner.ManzelManzelka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.ManzelManzelka.DatumNarozeni;
                    }
                    vazebni.Jmeno = partner.ManzelManzelka.Jmeno;
                    vazebni.Prijmeni = partner.ManzelManzelka.Prijmeni;
                    vazebni.RodneCislo = partner.ManzelManzelka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.ManzelManzelka.RodnePrijmeni;
                }

                // The partner block overwrites the spouse block here too, in the same order as the
                // siblings.
                if (partner.PartnerPartnerka != null)
                {
                    if ((mapaAifo != null) && (partner.PartnerPartnerka.Aifo != null))
                    {
                        vazebni.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, partner.PartnerPartnerka.Aifo.Value);
                    }
                    if (partner.PartnerPartnerka.DatumNarozeniSpecified)
                    {
                        vazebni.DatumNarozeni = partner.PartnerPartnerka.DatumNarozeni;
                    }
                    vazebni.Jmeno = partner.PartnerPartnerka.Jmeno;
                    vazebni.Prijmeni = partner.PartnerPartnerka.Prijmeni;
                    vazebni.RodneCislo = partner.PartnerPartnerka.RodneCislo;
                    vazebni.RodnePrijmeni = partner.PartnerPartnerka.RodnePrijmeni;
                }

                // The address and delivery-address helpers are called exactly as in the other
                // overloads, and only the delivery one receives the tokens.
                vazebni.AdresaPobytu = naplneniAdresy(partner.Adresa);
                vazebni.DorucovaciAdresa = naplneniDorucovaciAdresy(partner.Dadresa, autorizacniToken, prihlasovaciToken);

                return vazebni;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Copies legal-capacity data from an AiseoCtiPodleUdaju2 record: the restriction field,
        /// the deprivation field, the code and its text. A null input gives a null output.
        /// </summary>
        private static Business.AiseoNETZpusobilost naplneniZpusobilosti(ISZR.AiseoCtiPodleUdaju2.PravZpusEOType zpusobilost)
        {
            if (zpusobilost != null)
            {
                // The source fields map one to one: OsZpusPrOmez to OmezeniZpusobilosti,
                // OsZpusPrZbav to ZbaveniZpusobilosti, OsZpusKod to ZpusobilostKod and OsZpusTxt
                // to ZpusobilostNazev.
                return new Business.AiseoNETZpusobilost()
                {

                    OmezeniZpusobilosti = zpusobilost.OsZpusPrOmez,
                    ZbaveniZpusobilosti = zpusobilost.OsZpusPrZbav,
                    ZpusobilostKod = zpusobilost.OsZpusKod,
                    ZpusobilostNazev = zpusobilost.OsZpusTxt
                };
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení Způsobilosti
        /// </summary>
        /// <param name="zpusobilost">PravZpusEOType</param>
        /// <returns>AiseoNETZpusobilost</returns>
        private static Business.AiseoNETZpusobilost naplneniZpusobilosti(ISZR.AiseoCtiAifo2.PravZpusEOType zpusobilost)
        {
            // This body is identical to the AiseoCtiPodleUdaju2 overload above. Only the generated
            // source type differs, and a null input gives null.
            if (zpusobilost != null)
            {
                return new Business.AiseoNETZpusobilost()
                {

                    OmezeniZpusobilosti = zpusobilost.OsZpusPrOmez,
                    ZbaveniZpusobilosti = zpusobilost.OsZpusPrZbav,
                    ZpusobilostKod = zpusobilost.OsZpusKod,
                    ZpusobilostNazev = zpusobilost.OsZpusTxt
                };
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení sady daturm OsobaDatumyEOType
        /// </summary>
        /// <param name="osobadatumy">OsobaDatumyEOType</param>
        /// <returns>AiseoNETOsobaDatumy</returns>
        private static Business.AiseoNETOsobaDatumy naplneniOsobaDatumy(ISZR.AiseoCtiPodleUdaju2.OsobaDatumyEOType osobadatumy)
        {
            // A null input gives null. Otherwise all ten date fields are copied one to one, with
            // no check for order or consistency between them.
            if (osobadatumy != null)
            {
                // Most targets keep the stem of their source field name. DatumUZP is the
                // exception: its value lands in DatumZruseniUdajeTP.
                return new Business.AiseoNETOsobaDatumy()
                {
                    ManzDNPMNeexistence = osobadatumy.ManzDNPMNeex,
                    ManzDNPMNeplatne = osobadatumy.ManzDNPMNepl,
                    ManzDNPMRozvod = osobadatumy.ManzDNPMRozv,
                    ManzZanikUmrti = osobadatumy.ManzZanikUmr,
                    PartDNPMNeexistence = osobadatumy.PartDNPMNeex,
                    PartDNPMNeplatne = osobadatumy.PartDNPMNepl,
                    PartdDNPMZruseni = osobadatumy.PartdDNPMZrus,
                    PartZanikUmrti = osobadatumy.PartZanikUmr,
                    UmrDatNPM = osobadatumy.UmrDatNPM,
                    DatumZruseniUdajeTP = osobadatumy.DatumUZP
                };
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení sady daturm OsobaDatumyEOType
        /// </summary>
        /// <param name="osobaDatumy">OsobaDatumyEOType</param>
        /// <returns>AiseoNETOsobaDatumy</returns>
        private static Business.AiseoNETOsobaDatumy naplneniOsobaDatumy(ISZR.AiseoCtiAifo2.OsobaDatumyEOType osobaDatumy)
        {
            // Same mapping as the AiseoCtiPodleUdaju2 overload, applied to the AiseoCtiAifo2 date
            // record.
            if (osobaDatumy != null)
            {
                return new Business.AiseoNETOsobaDatumy()
                {
                    ManzDNPMNeexistence = osobaDatumy.ManzDNPMNeex,
                    ManzDNPMNeplatne = osobaDatumy.ManzDNPMNepl,
                    ManzDNPMRozvod = osobaDatumy.ManzDNPMRozv,
                    ManzZanikUmrti = osobaDatumy.ManzZanikUmr,
                    PartDNPMNeexistence = osobaDatumy.PartDNPMNeex,
                    PartDNPMNeplatne = osobaDatumy.PartDNPMNepl,
                    PartdDNPMZruseni = osobaDatumy.PartdDNPMZrus,
                    PartZanikUmrti = osobaDatumy.PartZanikUmr,
                    UmrDatNPM = osobaDatumy.UmrDatNPM,
                    DatumZruseniUdajeTP = osobaDatumy.DatumUZP
                };
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení dětí se zadanými daty
        /// </summary>
        /// <param name="osoba">KZR AIFO AiseoCtiPodleUdaju2.OsobaEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        /// <returns>Seznam AiseoDite</returns>
        private static List<Business.AiseoNETDite> naplneniDeti(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba, ISZR.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // The list is created before the null check, so callers always get a list, which is
            // empty when Deti is null. osoba itself must not be null, or the Deti access throws
            // NullReferenceException.
            List<Business.AiseoNETDite> deti = new List<Business.AiseoNETDite>();

            if (osoba.Deti != null)
            {
                // Children are mapped in the order the response lists them, one result per
                // element, with no deduplication or filtering.
                foreach (ISZR.AiseoCtiPodleUdaju2.DiteEOType dite in osoba.Deti)
                {
                    Business.AiseoNETDite Dite = new Business.AiseoNETDite();

                    // The AIFO is resolved only when both the map and the child's Aifo exist.
                    // Otherwise the child's Aifo stays unset while the other fields are still
                    // filled.
                    if ((mapaAifo != null) && (dite.Aifo != null))
                    {
                        Dite.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, dite.Aifo.Value);
                    }

                    // Without the Specified flag, the child's birth date keeps the value it had
                    // when the object was created.
                    if (dite.DatumNarozeniSpecified)
                    {
                        Dite.DatumNarozeni = dite.DatumNarozeni;
                    }

                    Dite.Jmeno = dite.Jmeno;
                    Dite.Prijmeni = dite.Prijmeni;
                    Dite.RodneCislo = dite.RodneCislo;
                    Dite.RodnePrijmeni = dite.RodnePrijmeni;

                    // Each child gets its own residence address, delivery address (from DAdresa,
                    // using the tokens) and birthplace through the shared helpers.
                    Dite.Adresa = naplneniAdresy(dite.Adresa);
                    Dite.DorucovaciAdresa = naplneniDorucovaciAdresy(dite.DAdresa, autorizacniToken, prihlasovaciToken);
                    Dite.MistoNarozeni = naplneniMistaNarozeni(dite.MistoNarozeni);
                    // A child is added even when most of its fields are null. There is no skip for
                    // empty elements.
                    deti.Add(Dite);
                }
            }
            return deti;
        }


        /// <summary>
        /// Načtení dětí se zadanými daty
        /// </summary>
        /// <param name="osoba">KZR AIFO AiseoCtiPodleUdaju2.OsobaEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        /// <returns>Seznam AiseoDite</returns>
        private static List<Business.AiseoNETDite> naplneniDeti(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba, ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Same child mapping, for AiseoCtiPodleUdaju2 persons with the namespace-local map
            // type. osoba must not be null.
            List<Business.AiseoNETDite> deti = new List<Business.AiseoNETDite>();

            if (osoba.Deti != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.DiteEOType dite in osoba.Deti)
                {
                    Business.AiseoNETDite Dite = new Business.AiseoNETDite();

                    if ((mapaAifo != null) && (dite.Aifo != null))
                    {
                        // DejAifo is called with AiseoCtiPodleUdaju2.MapaAifoType, matching this
                        // overload's map parameter.
                        Dite.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, dite.Aifo.Value);
                    }

                    if (dite.DatumNarozeniSpecified)
                    {
                        Dite.DatumNarozeni = dite.DatumNarozeni;
                    }

                    Dite.Jmeno = dite.Jmeno;
                    Dite.Prijmeni = dite.Prijmeni;
                    Dite.RodneCislo = dite.RodneCislo;
                    Dite.RodnePrijmeni = dite.RodnePrijmeni;

                    // Address, delivery address and birthplace are built by the same helpers as in
                    // the sibling overloads.
                    Dite.Adresa = naplneniAdresy(dite.Adresa);
                    Dite.DorucovaciAdresa = naplneniDorucovaciAdresy(dite.DAdresa, autorizacniToken, prihlasovaciToken);
                    Dite.MistoNarozeni = naplneniMistaNarozeni(dite.MistoNarozeni);
                    deti.Add(Dite);
                }
            }
            return deti;
        }


        /// <summary>
        /// Načtení dětí se zadanými daty
        /// </summary>
        /// <param name="osoba">KZR AIFO AiseoCtiAifo2.OsobaEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        /// <returns>Seznam AiseoDite</returns>
        private static List<Business.AiseoNETDite> naplneniDeti(ISZR.AiseoCtiAifo2.OsobaEOType osoba, ISZR.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Child mapping for AiseoCtiAifo2 persons combined with the shared ISZR.MapaAifoType
            // map. An empty list results when Deti is null.
            List<Business.AiseoNETDite> deti = new List<Business.AiseoNETDite>();

            if (osoba.Deti != null)
            {
                foreach (ISZR.AiseoCtiAifo2.DiteEOType dite in osoba.Deti)
                {
                    Business.AiseoNETDite Dite = new Business.AiseoNETDite();
                    if ((mapaAifo != null) && (dite.Aifo != null))
                    {
                        // The AIFO is resolved only when both the map and the child's Aifo are
                        // present.
                        Dite.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, dite.Aifo.Value);
                    }

                    if (dite.DatumNarozeniSpecified)
                    {
                        Dite.DatumNarozeni = dite.DatumNarozeni;
                    }

                    Dite.Jmeno = dite.Jmeno;
                    Dite.Prijmeni = dite.Prijmeni;
                    Dite.RodneCislo = dite.RodneCislo;
                    Dite.RodnePrijmeni = dite.RodnePrijmeni;

                    // Each child's addresses and birthplace come from the child element itself,
                    // not from the parent person.
                    Dite.Adresa = naplneniAdresy(dite.Adresa);
                    Dite.DorucovaciAdresa = naplneniDorucovaciAdresy(dite.DAdresa, autorizacniToken, prihlasovaciToken);
                    Dite.MistoNarozeni = naplneniMistaNarozeni(dite.MistoNarozeni);
                    deti.Add(Dite);
                }
            }

            // The list may be empty, but it is never null.
            return deti;
        }


        /// <summary>
        /// Načtení dětí se zadanými daty
        /// </summary>
        /// <param name="osoba">KZR AIFO AiseoCtiAifo2.OsobaEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        /// <returns>Seznam AiseoDite</returns>
        private static List<Business.AiseoNETDite> naplneniDeti(ISZR.AiseoCtiAifo2.OsobaEOType osoba, ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Child mapping for AiseoCtiAifo2 persons with the AiseoCtiAifo2 map type. The body
            // matches the other three overloads.
            List<Business.AiseoNETDite> deti = new List<Business.AiseoNETDite>();

            if (osoba.Deti != null)
            {
                foreach (ISZR.AiseoCtiAifo2.DiteEOType dite in osoba.Deti)
                {
                    Business.AiseoNETDite Dite = new Business.AiseoNETDite();

                    if ((mapaAifo != null) && (dite.Aifo != null))
                    {
                        Dite.Aifo = ISZR.ZpracovaniCommon.DejAifo(mapaAifo, dite.Aifo.Value);
                    }

                    if (dite.DatumNarozeniSpecified)
                    {
                        Dite.DatumNarozeni = dite.DatumNarozeni;
                    }

                    Dite.Jmeno = dite.Jmeno;
                    Dite.Prijmeni = dite.Prijmeni;
                    Dite.RodneCislo = dite.RodneCislo;
                    Dite.RodnePrijmeni = dite.RodnePrijmeni;
                    
                    // Only the delivery-address helper receives the tokens. The address and
                    // birthplace helpers take just the source element.
                    Dite.Adresa = naplneniAdresy(dite.Adresa);
                    Dite.DorucovaciAdresa = naplneniDorucovaciAdresy(dite.DAdresa, autorizacniToken, prihlasovaciToken);
                    Dite.MistoNarozeni = naplneniMistaNarozeni(dite.MistoNarozeni);
                    deti.Add(Dite);
                }
            }

            // The list may be empty, but it is never null.
            return deti;
        }


        /// <summary>
        /// Načtení předchozích jméén osoby
        /// </summary>
        /// <param name="osoba">KZR AIFO OsobaEOType</param>
        private static List<Business.AiseoNETStrPuvodni> naplneniJmenoPuvodni(ISZR.AiseoCtiAifo2.OsobaEOType osoba)
        {
            // Each former first name becomes an AiseoNETStrPuvodni holding the name, MJmenoDo and
            // the status. Order is kept, a null JmenoPuv yields an empty list, and osoba must not
            // be null.
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.JmenoPuv != null)
            {
                foreach (ISZR.AiseoCtiAifo2.JmenoPuvEOType jmenoPuv in osoba.JmenoPuv)
                {
                    // One result is added per source element, without deduplication, so repeated
                    // names in the response stay repeated.
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = jmenoPuv.MJmeno,
                        StrPuvodniDo = jmenoPuv.MJmenoDo,
                        StrPuvodniStatut = jmenoPuv.MJmenoStatut
                    });
                }
            }

            return puvodniJmena;
        }


        /// <summary>
        /// Načtení předchozích jméén osoby
        /// </summary>
        /// <param name="osoba">KZR AIFO OsobaEOType</param>
        private static List<Business.AiseoNETStrPuvodni> naplneniJmenoPuvodni(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba)
        {
            // Same mapping as the AiseoCtiAifo2 overload, for the AiseoCtiPodleUdaju2 person type.
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.JmenoPuv != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.JmenoPuvEOType jmenoPuv in osoba.JmenoPuv)
                {
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = jmenoPuv.MJmeno,
                        StrPuvodniDo = jmenoPuv.MJmenoDo,
                        StrPuvodniStatut = jmenoPuv.MJmenoStatut
                    });
                }
            }

            return puvodniJmena;
        }


        /// <summary>
        /// Načtení všech přijmení osoby
        /// </summary>
        /// <param name="osoba">KZR AIFO OsobaEOType</param>
        private static List<Business.AiseoNETStrPuvodni> naplneniPrijmeniPuvodni(ISZR.AiseoCtiAifo2.OsobaEOType osoba)
        {
            // Former surnames reuse AiseoNETStrPuvodni, so the name and surname lists have the
            // same shape. A null PrijPuv gives an empty list.
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.PrijPuv != null)
            {
                foreach (ISZR.AiseoCtiAifo2.PrijPuvEOType prijPuv in osoba.PrijPuv)
                {
                    // MPrijmeni, MPrijmeniDo and MPrijmeniStatut fill the value, the end and the
                    // status, in that order.
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = prijPuv.MPrijmeni,
                        StrPuvodniDo = prijPuv.MPrijmeniDo,
                        StrPuvodniStatut = prijPuv.MPrijmeniStatut

                    });
                }
            }

            return puvodniJmena;
        }


        /// <summary>
        /// Načtení všech přijmení osoby
        /// </summary>
        /// <param name="osoba">KZR AIFO OsobaEOType</param>
        private static List<Business.AiseoNETStrPuvodni> naplneniPrijmeniPuvodni(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba)
        {
            // Same surname mapping for AiseoCtiPodleUdaju2 persons. osoba must not be null.
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.PrijPuv != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.PrijPuvEOType prijPuv in osoba.PrijPuv)
                {
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = prijPuv.MPrijmeni,
                        StrPuvodniDo = prijPuv.MPrijmeniDo,
                        StrPuvodniStatut = prijPuv.MPrijmeniStatut

                    });
                }
            }

            return puvodniJmena;
        }

        /// <summary>
        /// Former birth surnames also use AiseoNETStrPuvodni, but only MRPrijmeni and MRPrijmeniDo
        /// are read. StrPuvodniStatut is filled with string.Empty rather than left null.
        /// </summary>
        private static List<Business.AiseoNETStrPuvodni> naplneniRodnePrijmeniPuvodni(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba)
        {
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.RPrijPuv != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.RPrijPuvEOType rPrijmeni in osoba.RPrijPuv)
                {
                    // One entry is added per source element, in response order.
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = rPrijmeni.MRPrijmeni,
                        StrPuvodniDo = rPrijmeni.MRPrijmeniDo,
                        StrPuvodniStatut = string.Empty

                    });
                }
            }

            return puvodniJmena;
        }


        /// <summary>
        /// Načtení všech rodných přijmení osoby
        /// </summary>
        /// <param name="osoba">KZR AIFO OsobaEOType</param>
        private static List<Business.AiseoNETStrPuvodni> naplneniRodnePrijmeniPuvodni(ISZR.AiseoCtiAifo2.OsobaEOType osoba)
        {
            // Same birth-surname mapping for AiseoCtiAifo2 persons. A null RPrijPuv gives an empty
            // list.
            List<Business.AiseoNETStrPuvodni> puvodniJmena = new List<Business.AiseoNETStrPuvodni>();

            if (osoba.RPrijPuv != null)
            {
                foreach (ISZR.AiseoCtiAifo2.RPrijPuvEOType rPrijmeni in osoba.RPrijPuv)
                {
                    puvodniJmena.Add(new Business.AiseoNETStrPuvodni()
                    {
                        StrPuvodni = rPrijmeni.MRPrijmeni,
                        StrPuvodniDo = rPrijmeni.MRPrijmeniDo,
                        StrPuvodniStatut = string.Empty

                    });
                }
            }

            return puvodniJmena;
        }


        /// <summary>
        /// Načtení partnera nebo manžela(manželent)
        /// </summary>
        /// <param name="partMan">KZR AIFO PartnerEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETPartMan naplneniPartMan(ISZR.AiseoCtiAifo2.PartnerEOType partMan, ISZR.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // A null input gives null. Otherwise the person part comes from naplneniVazebniOsoby
            // with the same map and tokens, and the place and marriage flag are set from MistoManz
            // and MistoPart.
            if (partMan != null)
            {
                Business.AiseoNETPartMan AseoPartMan = new Business.AiseoNETPartMan();

                // Overload resolution picks the naplneniVazebniOsoby whose partner and map
                // parameter types match these, so any new combination of types here needs a
                // matching mapper.
                AseoPartMan.PartMan = naplneniVazebniOsoby(partMan, mapaAifo, autorizacniToken, prihlasovaciToken);

                // A marriage place sets JeManzelstvi to true. Nothing here sets it to false, so
                // without MistoManz it stays as the new object was created.
                if (partMan.MistoManz != null)
                {
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoManz);
                    AseoPartMan.JeManzelstvi = true;
                }
                // MistoPart is checked after MistoManz and overwrites MistoPartMan when both
                // exist, while JeManzelstvi stays true. For example, a response with both places
                // gives the partnership place with the marriage flag set.
                if (partMan.MistoPart != null)
                {
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoPart);
                }

                // The result is returned even when neither place is present, with only PartMan
                // filled.
                return AseoPartMan;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// Načtení partnera nebo manžela(manželent)
        /// </summary>
        /// <param name="partMan">KZR AIFO PartnerEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETPartMan naplneniPartMan(ISZR.AiseoCtiAifo2.PartnerEOType partMan, ISZR.AiseoCtiAifo2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Same logic for AiseoCtiAifo2 partners with the AiseoCtiAifo2 map type.
            if (partMan != null)
            {
                Business.AiseoNETPartMan AseoPartMan = new Business.AiseoNETPartMan();

                AseoPartMan.PartMan = naplneniVazebniOsoby(partMan, mapaAifo, autorizacniToken, prihlasovaciToken);

                if (partMan.MistoManz != null)
                {
                    // A marriage place also marks the union as a marriage, exactly as in the
                    // sibling overloads.
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoManz);
                    AseoPartMan.JeManzelstvi = true;
                }
                if (partMan.MistoPart != null)
                {
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoPart);
                }

                return AseoPartMan;
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení partnera nebo manžela(manželent)
        /// </summary>
        /// <param name="partMan">KZR AIFO PartnerEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETPartMan naplneniPartMan(ISZR.AiseoCtiPodleUdaju2.PartnerEOType partMan, ISZR.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Same logic for AiseoCtiPodleUdaju2 partners with the shared ISZR.MapaAifoType map.
            if (partMan != null)
            {
                Business.AiseoNETPartMan AseoPartMan = new Business.AiseoNETPartMan();

                AseoPartMan.PartMan = naplneniVazebniOsoby(partMan, mapaAifo, autorizacniToken, prihlasovaciToken);

                if (partMan.MistoManz != null)
                {
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoManz);
                    AseoPartMan.JeManzelstvi = true;
                }
                if (partMan.MistoPart != null)
                {
                    // A partnership place, when present, replaces any marriage place set just
                    // above.
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoPart);
                }

                return AseoPartMan;
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Načtení partnera nebo manžela(manželent)
        /// </summary>
        /// <param name="partMan">KZR AIFO PartnerEOType</param>
        /// <param name="autorizacniToken">Autorizační token</param>
        /// <param name="prihlasovaciToken">Přihlašovací token</param>
        private static Business.AiseoNETPartMan naplneniPartMan(ISZR.AiseoCtiPodleUdaju2.PartnerEOType partMan, ISZR.AiseoCtiPodleUdaju2.MapaAifoType mapaAifo, AutorizacniToken autorizacniToken, PrihlasovaciToken prihlasovaciToken)
        {
            // Same logic for AiseoCtiPodleUdaju2 partners with the namespace-local map type.
            if (partMan != null)
            {
                Business.AiseoNETPartMan AseoPartMan = new Business.AiseoNETPartMan();

                AseoPartMan.PartMan = naplneniVazebniOsoby(partMan, mapaAifo, autorizacniToken, prihlasovaciToken);

                if (partMan.MistoManz != null)
                {
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoManz);
                    AseoPartMan.JeManzelstvi = true;
                }
                if (partMan.MistoPart != null)
                {
                    // The order of the two place checks decides which place is kept when both are
                    // present.
                    AseoPartMan.MistoPartMan = naplneniMistaPartMan(partMan.MistoPart);
                }

                return AseoPartMan;
            }
            else
            {
                return null;
            }
        }


        /// <summary>
        /// Copies guardian data from an AiseoCtiAifo2 record: ZZNazev to Nazev and ZZRC to RCICO,
        /// then ZZAdresa1, ZZAdresa2 and ZZAdresa3 to Ulice, Obec and Okres in that order. A null
        /// input gives null.
        /// </summary>
        private static Business.AiseoNETOpatrovnik naplneniOpatrovnik(ISZR.AiseoCtiAifo2.OpatrovnikEOType partMan)
        {
            if (partMan != null)
            {
                return new Business.AiseoNETOpatrovnik()
                {
                    Nazev = partMan.ZZNazev,
                    RCICO = partMan.ZZRC,
                    Ulice = partMan.ZZAdresa1,
                    Obec = partMan.ZZAdresa2,
                    Okres = partMan.ZZAdresa3
                };
            }

            return null;
        }


        /// <summary>
        /// Same guardian mapping for the AiseoCtiPodleUdaju2 record type. The address lines are
        /// assigned by position, without parsing.
        /// </summary>
        private static Business.AiseoNETOpatrovnik naplneniOpatrovnik(ISZR.AiseoCtiPodleUdaju2.OpatrovnikEOType partMan)
        {

            if (partMan != null)
            {

                return new Business.AiseoNETOpatrovnik()
                {
                    Nazev = partMan.ZZNazev,
                    RCICO = partMan.ZZRC,
                    Ulice = partMan.ZZAdresa1,
                    Obec = partMan.ZZAdresa2,
                    Okres = partMan.ZZAdresa3
                };

            }

            return null;
        }


        /// <summary>
        /// Merges former partnerships and former marriages into one list: partnerships first in
        /// response order, then marriages. For example, two PartPuv entries and one ManzPuv entry
        /// give three items, with only the third flagged as a marriage.
        /// </summary>
        private static List<Business.AiseoNetPartManPuvodni> naplneniPartManPuvodni(ISZR.AiseoCtiPodleUdaju2.OsobaEOType osoba)
        {
            List<Business.AiseoNetPartManPuvodni> partnerPuvodni = new List<Business.AiseoNetPartManPuvodni>();

            // Either collection may be null on its own. A null one adds nothing, and with both
            // null the list is empty. osoba must not be null.
            if (osoba.PartPuv != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.PartnerPuvEOType partPuv in osoba.PartPuv)
                {
                    Business.AiseoNetPartManPuvodni partMan = new Business.AiseoNetPartManPuvodni();
                    // PartZOd supplies the start and PartDo the end, while PartZrusKod and
                    // PartZrus fill the code and the text of how the union ended.
                    partMan.PartManOd = partPuv.PartZOd;
                    partMan.PartManDo = partPuv.PartDo;
                    partMan.PartManZrusKod = partPuv.PartZrusKod;
                    partMan.PartManZrusText = partPuv.PartZrus;

                    partnerPuvodni.Add(partMan);
                }
            }

            // Marriages are appended after all partnerships, so a caller that needs chronological
            // order has to sort the list itself.
            if (osoba.ManzPuv != null)
            {
                foreach (ISZR.AiseoCtiPodleUdaju2.ManzPuvEOType manzPuv in osoba.ManzPuv)
                {
                    Business.AiseoNetPartManPuvodni partMan = new Business.AiseoNetPartManPuvodni();
                    partMan.PartManOd = manzPuv.ManzOd;
                    partMan.PartManDo = manzPuv.ManzDo;
                    partMan.PartManZrusKod = manzPuv.ManzZrusKod;
                    partMan.PartManZrusText = manzPuv.ManzZrus;
                    // The marriage flag is set only here. Partnership entries above keep the value
                    // the new object was created with.
                    partMan.JeManzelstvi = true;

                    partnerPuvodni.Add(partMan);
                }
            }
            // The list may be empty, but it is never null.
            return partnerPuvodni;
        }

    }
}
