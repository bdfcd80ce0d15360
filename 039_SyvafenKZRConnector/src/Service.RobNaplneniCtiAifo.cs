/*
 * Maps a person's record from the ISZR response, read by AIFO, onto a RobNetOsoba object. It also
 * merges a person's former partnerships and former marriages into one list. For each attribute, a
 * state is first computed from the authorization token, and the value is copied only when that
 * state is "OK". While doing so it keeps track of the latest change time among the copied values.
 * Places of birth and death can be resolved to names through RnObec or RnMOP. Addresses are
 * resolved through RuianCtiPrvekAdresniMisto. The returned StringBuilder lists the Czech names of
 * items whose state is not "Není oprávnění".
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Connector.Business;
using Syvafen.IDM.Connector;
using Syvafen.Core.SUIP;
using Syvafen.Core.General;
using Syvafen.KZR.ISZR.AiseoCtiAifo2;
using StavType = Syvafen.IDM.ISZR.StavType;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Builds one list from both kinds of former union: partnerships come first, in their
        /// order, then marriages. JeManzelstvi is set true only on marriage entries, so it is the
        /// only field that tells the two kinds apart in the merged list. Example: two partnerships
        /// and one marriage give three entries, and only the third is flagged. The result is never
        /// null; a person with neither collection gets an empty list.
        /// </summary>
        private static List<AiseoNetPartManPuvodni> naplneniPartManPuvodni(OsobaEOType osoba)
        {
            List<AiseoNetPartManPuvodni> seznam_Manzel = new List<AiseoNetPartManPuvodni>();

            // A null PartPuv is skipped rather than treated as an error, so a person with only
            // marriages still gets their entries.
            if (osoba.PartPuv != null)
            {
                foreach (PartnerPuvEOType partnerPuvodni in osoba.PartPuv)
                {
                    AiseoNetPartManPuvodni robNetPuvodni = new AiseoNetPartManPuvodni();
                    // The start date comes from PartZOd but the end date from PartDo. The four
                    // source fields map one to one onto the shared Od/Do/ZrusKod/ZrusText shape
                    // used for both kinds of union.
                    robNetPuvodni.PartManOd = partnerPuvodni.PartZOd;
                    robNetPuvodni.PartManDo = partnerPuvodni.PartDo;
                    robNetPuvodni.PartManZrusKod = partnerPuvodni.PartZrusKod;
                    robNetPuvodni.PartManZrusText = partnerPuvodni.PartZrus;
                    seznam_Manzel.Add(robNetPuvodni);
                }
            }
            // This runs independently of the partnership block, so either collection may be null
            // without affecting the other.
            if (osoba.ManzPuv != null)
            {
                foreach (ManzPuvEOType manzPuvodni in osoba.ManzPuv)
                {
                    AiseoNetPartManPuvodni robNetPuvodni = new AiseoNetPartManPuvodni();
                    robNetPuvodni.PartManOd = manzPuvodni.ManzOd;
                    robNetPuvodni.PartManDo = manzPuvodni.ManzDo;
                    robNetPuvodni.PartManZrusKod = manzPuvodni.ManzZrusKod;
                    robNetPuvodni.PartManZrusText = manzPuvodni.ManzZrus;
                    robNetPuvodni.JeManzelstvi = true;
                    seznam_Manzel.Add(robNetPuvodni);
                }
            }
            return seznam_Manzel;
        }

        /// <summary>
        /// Fills robNETOsoba attribute by attribute and returns the Czech item names collected
        /// along the way, each followed by ", ", so a non-empty result ends with that separator.
        /// Every attribute follows the same steps. First, the Stav property is set by
        /// Common.VypocteniStavuISZRRob from the token, the element's stav and its permission.
        /// Next, the value is copied only when that state is exactly "OK". Then the running change
        /// time is raised. Finally, the item's name is appended unless the state is "Není
        /// oprávnění".
        /// </summary>
        private static StringBuilder naplneniAtributuRobNetOsobaCtiAifo(Guid aifo, RobNetOsoba robNETOsoba, ISZR.RobCtiAifoDataResponseType osobaResponse, DateTime casOdpovedi, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jePouzitiLURuian)
        {
            // Starts at DateTime.MinValue and only ever moves later. Example: if Jmeno changed at
            // T1 and AdresaPobytu at a later T2, it ends at T2. If no copied attribute carries a
            // specified zmenaCas, MinValue ends up in DatumAktualizace.
            DateTime datumNejstarsiHodnoty = DateTime.MinValue;
            StringBuilder zakazaneAtributy = new StringBuilder();

            // The AIFO is not an element of the response, so its state is computed with
            // stavSpecified false, full validity, and the same final argument true used for
            // present response elements.
            robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.Aifo, true);
            if (robNETOsoba.AifoStav == "OK")
            {
                // This is the only place the aifo parameter is written. Without an "OK" state,
                // Aifo keeps whatever value the object already had.
                robNETOsoba.Aifo = aifo;
            }
            // The test compares against the exact literal text. Any other state, including "OK",
            // causes the item's Czech name to be appended, and this test repeats after every
            // attribute below.
            if (robNETOsoba.AifoStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");
            }

            if (osobaResponse.Jmeno != null)
            {
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Jmeno.stavSpecified, osobaResponse.Jmeno.stav, enOpravneniROB.Jmeno, true);
                if (robNETOsoba.JmenoStav == "OK")
                {
                    // CompareTo returning less than zero means the running time is earlier than
                    // this element's change time, so the later of the two is kept. An element with
                    // zmenaCasSpecified false never moves it.
                    if (osobaResponse.Jmeno.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.Jmeno.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.Jmeno.zmenaCas;
                    }
                    robNETOsoba.Jmeno = osobaResponse.Jmeno.Value;
                }
            }
            else
            {
                // When the element is absent, the state is still computed, with stavSpecified
                // false and final argument false. This means the Stav property is always assigned
                // before the append check, and the same fallback is used for every attribute
                // below.
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.Jmeno, false);
            }
            if (robNETOsoba.JmenoStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");
            }

            if (osobaResponse.Prijmeni != null)
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Prijmeni.stavSpecified, osobaResponse.Prijmeni.stav, enOpravneniROB.Prijmeni, true);
                if (robNETOsoba.PrijmeniStav == "OK")
                {
                    if (osobaResponse.Prijmeni.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.Prijmeni.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.Prijmeni.zmenaCas;
                    }
                    // A surname whose state is not "OK" leaves Prijmeni unchanged on the object
                    // rather than clearing it; the same holds for every attribute.
                    robNETOsoba.Prijmeni = osobaResponse.Prijmeni.Value;
                }
            }
            else
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.Prijmeni, false);
            }
            if (robNETOsoba.PrijmeniStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");
            }


            if (osobaResponse.DatumNarozeni != null)
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumNarozeni.stavSpecified, osobaResponse.DatumNarozeni.stav, enOpravneniROB.DatumNarozeni, true);
                if (robNETOsoba.NarozeniDatumStav == "OK")
                {
                    if (osobaResponse.DatumNarozeni.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.DatumNarozeni.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.DatumNarozeni.zmenaCas;
                    }
                    robNETOsoba.NarozeniDatum = osobaResponse.DatumNarozeni.Value;
                }
            }
            else
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.DatumNarozeni, false);
            }
            if (robNETOsoba.NarozeniDatumStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");
            }

            if (osobaResponse.MistoNarozeni != null)
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoNarozeni.stavSpecified, osobaResponse.MistoNarozeni.stav, enOpravneniROB.MistoNarozeni, true);
                if (robNETOsoba.NarozeniMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoNarozeni.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.MistoNarozeni.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.MistoNarozeni.zmenaCas;
                    }
                    // Item holds either a Czech place (MistoCrType) or a foreign one
                    // (MistoSvetType). The comparison is by exact runtime type, so an Item of any
                    // other type fills no place text at all.
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(ISZR.MistoCrType))
                    {
                        if (jePouzitiLURuian)
                        {
                            // With the lookup enabled, a code flagged as a municipality
                            // (obecSpecified and obec both true) is read through RnObec. Any other
                            // code is read as RnMOP, whose district name is reached through its
                            // parent municipality.
                            if (((ISZR.MistoCrType)osobaResponse.MistoNarozeni.Item).obecSpecified && ((ISZR.MistoCrType)osobaResponse.MistoNarozeni.Item).obec)
                            {
                                RnObec objObec = new RnObec(((ISZR.MistoCrType)osobaResponse.MistoNarozeni.Item).Value);
                                robNETOsoba.NarozeniMistoText = objObec.Nazev;
                                robNETOsoba.NarozeniOkresText = objObec.RnOkres.Nazev;
                            }
                            else
                            {
                                RnMOP objMOP = new RnMOP(((ISZR.MistoCrType)osobaResponse.MistoNarozeni.Item).Value);
                                robNETOsoba.NarozeniMistoText = objMOP.Nazev;
                                robNETOsoba.NarozeniOkresText = objMOP.RnObec.RnOkres.Nazev;
                            }
                        }
                        // If the lookup was off or left the name null, the raw Value converted to
                        // text is stored instead. Because the check reads the property itself, a
                        // NarozeniMistoText already set on the object before the call is kept.
                        if (robNETOsoba.NarozeniMistoText == null)
                        {
                            robNETOsoba.NarozeniMistoText = ((ISZR.MistoCrType)osobaResponse.MistoNarozeni.Item).Value.ToString();
                        }
                    }
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(ISZR.MistoSvetType))
                    {
                        // A foreign place stores its free place text and Stat converted to text;
                        // no district text is set on this path.
                        robNETOsoba.NarozeniMistoText = ((ISZR.MistoSvetType)osobaResponse.MistoNarozeni.Item).MistoSvet;
                        robNETOsoba.NarozeniStatText = ((ISZR.MistoSvetType)osobaResponse.MistoNarozeni.Item).Stat.ToString();
                    }
                }
            }
            else
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.MistoNarozeni, false);
            }
            if (robNETOsoba.NarozeniMistoTextStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");
            }


            if (osobaResponse.DatumUmrti != null)
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumUmrti.stavSpecified, osobaResponse.DatumUmrti.stav, enOpravneniROB.DatumUmrti, true);
                if (robNETOsoba.UmrtiDatumStav == "OK")
                {
                    if (osobaResponse.DatumUmrti.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.DatumUmrti.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.DatumUmrti.zmenaCas;
                    }
                    robNETOsoba.UmrtiDatum = osobaResponse.DatumUmrti.Value;
                }
            }
            else
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.DatumUmrti, false);
            }
            if (robNETOsoba.UmrtiDatumStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");
            }

            if (osobaResponse.MistoUmrti != null)
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoUmrti.stavSpecified, osobaResponse.MistoUmrti.stav, enOpravneniROB.MistoUmrti, true);
                if (robNETOsoba.UmrtiMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoUmrti.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.MistoUmrti.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.MistoUmrti.zmenaCas;
                    }
                    // Death place uses the same Czech or foreign resolution as birth place,
                    // writing the Umrti properties instead.
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(ISZR.MistoCrType))
                    {
                        if (jePouzitiLURuian)
                        {
                            if (((ISZR.MistoCrType)osobaResponse.MistoUmrti.Item).obecSpecified && ((ISZR.MistoCrType)osobaResponse.MistoUmrti.Item).obec)
                            {
                                RnObec objObec = new RnObec(((ISZR.MistoCrType)osobaResponse.MistoUmrti.Item).Value);
                                robNETOsoba.UmrtiMistoText = objObec.Nazev;
                                robNETOsoba.UmrtiOkresText = objObec.RnOkres.Nazev;
                            }
                            else
                            {
                                RnMOP objMOP = new RnMOP(((ISZR.MistoCrType)osobaResponse.MistoUmrti.Item).Value);
                                robNETOsoba.UmrtiMistoText = objMOP.Nazev;
                                robNETOsoba.UmrtiOkresText = objMOP.RnObec.RnOkres.Nazev;
                            }
                        }
                        // The same fallback to the raw code text applies as for birth place, and
                        // so does the keeping of an existing UmrtiMistoText.
                        if (robNETOsoba.UmrtiMistoText == null)
                        {
                            robNETOsoba.UmrtiMistoText = ((ISZR.MistoCrType)osobaResponse.MistoUmrti.Item).Value.ToString();
                        }
                    }
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(ISZR.MistoSvetType))
                    {
                        robNETOsoba.UmrtiMistoText = ((ISZR.MistoSvetType)osobaResponse.MistoUmrti.Item).MistoSvet;
                        robNETOsoba.UmrtiStatText = ((ISZR.MistoSvetType)osobaResponse.MistoUmrti.Item).Stat.ToString();
                    }
                }
            }
            else
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.MistoUmrti, false);
            }
            if (robNETOsoba.UmrtiMistoTextStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");
            }

            if (osobaResponse.DatumPravniMociUmrti != null)
            {
                // The date on which the death ruling took legal effect follows the same pattern,
                // with its own permission DatumPravniMociUmrti.
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumPravniMociUmrti.stavSpecified, osobaResponse.DatumPravniMociUmrti.stav, enOpravneniROB.DatumPravniMociUmrti, true);
                if (robNETOsoba.UmrtiDatumPmRozhodnutiStav == "OK")
                {
                    if (osobaResponse.DatumPravniMociUmrti.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.DatumPravniMociUmrti.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.DatumPravniMociUmrti.zmenaCas;
                    }
                    robNETOsoba.UmrtiDatumPmRozhodnuti = osobaResponse.DatumPravniMociUmrti.Value;
                }
            }
            else
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.DatumPravniMociUmrti, false);
            }
            if (robNETOsoba.UmrtiDatumPmRozhodnutiStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");
            }

            if (osobaResponse.Obcanstvi != null)
            {
                // StatniObcanstviStav is recomputed for each entry, so after the loop it holds the
                // state of the last entry alone. Values are gathered only from entries whose own
                // state is "OK". An empty array computes no state, leaving the property as it was
                // before the call.
                foreach (ISZR.ObcanstviStavType obcanstvi in osobaResponse.Obcanstvi)
                {
                    robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, obcanstvi.stavSpecified, obcanstvi.stav, enOpravneniROB.Obcanstvi, true);
                    if (robNETOsoba.StatniObcanstviStav == "OK")
                    {
                        if (obcanstvi.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(obcanstvi.zmenaCas) < 0)
                        {
                            datumNejstarsiHodnoty = obcanstvi.zmenaCas;
                        }
                        // Values are joined with "," and no space: entries A and B, both "OK",
                        // give "A,B". A StatniObcanstvi already non-null on entry is extended
                        // rather than replaced.
                        if (robNETOsoba.StatniObcanstvi == null)
                        {
                            robNETOsoba.StatniObcanstvi = obcanstvi.Value.ToString();
                        }
                        else
                        {
                            robNETOsoba.StatniObcanstvi = robNETOsoba.StatniObcanstvi + "," + obcanstvi.Value.ToString();
                        }
                    }
                }
            }
            else
            {
                robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.Obcanstvi, false);
            }
            if (robNETOsoba.StatniObcanstviStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");
            }

            if (osobaResponse.Doklady != null)
            {
                // Documents are handled by vytvoreniSeznamuDokladu, which receives the running
                // change time by ref so it can raise it like the other attributes. On this path,
                // DokladyCislaStav, read just below, is not set by this method.
                vytvoreniSeznamuDokladu(autorizacniToken, osobaResponse.Doklady, robNETOsoba, ref datumNejstarsiHodnoty);
            }
            else
            {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.Doklad, false);
            }
            if (robNETOsoba.DokladyCislaStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");
            }

            if (osobaResponse.DatovaSchranka != null)
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatovaSchranka.stavSpecified, osobaResponse.DatovaSchranka.stav, enOpravneniROB.DatovaSchrankaROB, true);
                if (robNETOsoba.IddsStav == "OK")
                {
                    if (osobaResponse.DatovaSchranka.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.DatovaSchranka.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.DatovaSchranka.zmenaCas;
                    }
                    robNETOsoba.Idds = osobaResponse.DatovaSchranka.Value;
                }
            }
            else
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.DatovaSchrankaROB, false);
            }
            if (robNETOsoba.IddsStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");
            }

            if (osobaResponse.AdresaPobytu != null)
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.AdresaPobytu.stavSpecified, osobaResponse.AdresaPobytu.stav, enOpravneniROB.AdresaPobytu, true);
                if (robNETOsoba.TrvalyPobytStav == "OK")
                {
                    // When specified, the residence change time is also stored separately in
                    // DatumZmenyTrvalyPobyt. Otherwise that property stays null until the default
                    // near the end of the method.
                    if(osobaResponse.AdresaPobytu.zmenaCasSpecified)
                    {
                        if (datumNejstarsiHodnoty.CompareTo(osobaResponse.AdresaPobytu.zmenaCas) < 0)
                        {
                            datumNejstarsiHodnoty = osobaResponse.AdresaPobytu.zmenaCas;
                        }
                        robNETOsoba.DatumZmenyTrvalyPobyt = osobaResponse.AdresaPobytu.zmenaCas;
                    }
                    // The address value is turned into an address object through
                    // RuianCtiPrvekAdresniMisto, passing along the tokens and the online-access
                    // flag. The adresaUradu flag from the response is copied unchanged into
                    // JeAdresaUradu.
                    robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto(osobaResponse.AdresaPobytu.Value, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    robNETOsoba.JeAdresaUradu = osobaResponse.AdresaPobytu.adresaUradu;
                }
            }
            else
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.AdresaPobytu, false);
            }
            if (robNETOsoba.TrvalyPobytStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");
            }

            if (osobaResponse.DorucovaciAdresa != null)
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DorucovaciAdresa.stavSpecified, osobaResponse.DorucovaciAdresa.stav, enOpravneniROB.DorucovaciAdresa, true);
                if (robNETOsoba.DorucovaciAdresaStav == "OK")
                {
                    if (osobaResponse.DorucovaciAdresa.zmenaCasSpecified && datumNejstarsiHodnoty.CompareTo(osobaResponse.DorucovaciAdresa.zmenaCas) < 0)
                    {
                        datumNejstarsiHodnoty = osobaResponse.DorucovaciAdresa.zmenaCas;
                    }

                    // The Czech address and the free-text address are checked separately, so one
                    // response can fill both DorucovaciAdresaObj and one of the text properties.
                    if (osobaResponse.DorucovaciAdresa.AdresaCrSpecified)
                    {
                        robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto(osobaResponse.DorucovaciAdresa.AdresaCr, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    }
                    if (osobaResponse.DorucovaciAdresa.AdresaOstatni != null)
                    {
                        // The address type decides which property receives the free text. When
                        // typAdresy is unspecified, the text goes to DorucovaciAdresaText; when it
                        // holds a value not listed in the switch, the text is not stored anywhere.
                        if (osobaResponse.DorucovaciAdresa.typAdresySpecified)
                        {
                            switch (osobaResponse.DorucovaciAdresa.typAdresy)
                            {
                                case ISZR.TypDorucovaciAdresyType.B00144:
                                    robNETOsoba.DorucovaciAdresaDodavaciSchranka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case ISZR.TypDorucovaciAdresyType.B00146:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case ISZR.TypDorucovaciAdresyType.B00176:
                                    robNETOsoba.DorucovaciAdresaPostovniPrihradka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case ISZR.TypDorucovaciAdresyType.B00177:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                            }
                        }
                        else
                        {
                            robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                        }
                    }
                }
            }
            else
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, enStavPlatnostZapisuPrvku.StavUplny, enOpravneniROB.DorucovaciAdresa, false);
            }
            if (robNETOsoba.DorucovaciAdresaStav != "Není oprávnění")
            {
                zakazaneAtributy.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");
            }
            
            // Assigned only after all attributes, including documents, have had their chance to
            // raise the running change time.
            robNETOsoba.DatumAktualizace = datumNejstarsiHodnoty;

            // A residence change time that never arrived becomes MinValue, so callers always see a
            // date here, including when the address was absent or not "OK".
            if (robNETOsoba.DatumZmenyTrvalyPobyt == null)
            {
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue;
            }
            // DatumAktualizace gets the same MinValue default for the case where it is still null
            // at this point.
            if (robNETOsoba.DatumAktualizace == null)
            {
                robNETOsoba.DatumAktualizace = DateTime.MinValue;
            }

            // DatumOvereni is the response time supplied by the caller, independent of any
            // zmenaCas carried by the attributes.
            robNETOsoba.DatumOvereni = casOdpovedi;

            // The caller receives the collected names as a StringBuilder and can trim or extend
            // the trailing ", " separator itself.
            return zakazaneAtributy;
        }
    }
}
