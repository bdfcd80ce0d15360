/*
 * Copies one person's data from a RobCtiAifo response into a RobNetOsoba, one item at a time in a
 * fixed order. For each item, Common.VypocteniStavuISZRRob turns the authorization token and the
 * element's own state into a status string, and the item's value is copied only when that status
 * is "OK". The item's Czech display name is added to a StringBuilder unless the status is exactly
 * "Není oprávnění". The latest change time among the copied items is tracked in a local and
 * becomes DatumAktualizace. Places are resolved through RnObec or RnMOP, addresses through
 * RuianCtiPrvekAdresniMisto, and documents through vytvoreniSeznamuDokladu, which shares the
 * change-time local by ref.
 */
using System;
using System.Text;
using Syvafen.IDM;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR.RobCtiAifo;
using StavType = Syvafen.IDM.ISZR.StavType;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Sets the status fields, and each value the token allows, on robNETOsoba in place.
        /// Returns a builder that holds one "name, " entry for every item whose status differs from
        /// "Není oprávnění", so the text always ends with ", " unless it is empty. The caller must
        /// supply non-null robNETOsoba, osobaResponse and autorizacniToken, because each is
        /// dereferenced without a check.
        /// </summary>
        private static StringBuilder naplneniAtributuRobNetOsobaCtiAifo(Guid aifo, RobNetOsoba robNETOsoba,
            RobCtiAifoDataResponseType osobaResponse, DateTime casOdpovedi,
            AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken,
            bool jePouzitiLURuian)
        {
            // Starting at DateTime.MinValue means any specified change time wins the first
            // comparison. If no copied item carries a change time, the value stays MinValue and
            // ends up in DatumAktualizace.
            var casAktualizace = DateTime.MinValue;
            // Entries are appended in the order the items are handled below. For example, if only
            // Aifo and Jmeno pass the check, the result is "<Aifo name>, <Jmeno name>, ".
            var nastaveniVratilo = new StringBuilder();

            // The response has no element for AIFO, so the status comes from the token alone, with
            // stavSpecified false and StavType.VDatech. The aifo argument, not a response field,
            // is what gets stored.
            robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                enOpravneniROB.Aifo, true);
            if (robNETOsoba.AifoStav == "OK") robNETOsoba.Aifo = aifo;

            if (robNETOsoba.AifoStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");

            // Every element follows the same pattern. A present element passes its own
            // stavSpecified and stav with a final true. A missing element passes false and
            // StavType.VDatech with a final false, so a status is still computed and the name can
            // still be listed.
            if (osobaResponse.Jmeno != null)
            {
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Jmeno.stavSpecified,
                    osobaResponse.Jmeno.stav, enOpravneniROB.Jmeno, true);
                if (robNETOsoba.JmenoStav == "OK")
                {
                    // CompareTo returning less than zero means the element's time is later, so
                    // casAktualizace only moves forward and ends as the maximum. A time that is
                    // not marked as specified is ignored even when it holds a value.
                    if (osobaResponse.Jmeno.zmenaCasSpecified && casAktualizace.CompareTo(osobaResponse.Jmeno.zmenaCas) < 0)
                        casAktualizace = osobaResponse.Jmeno.zmenaCas;
                    robNETOsoba.Jmeno = osobaResponse.Jmeno.Value;
                }
            }
            else
            {
                // No value is written for a missing name, so whatever robNETOsoba.Jmeno held on
                // entry is kept.
                robNETOsoba.JmenoStav =
                    Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech, enOpravneniROB.Jmeno, false);
            }

            // This check runs whether or not the element was present. It looks only at the
            // computed status.
            if (robNETOsoba.JmenoStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");

            // Same pattern as the name, using the Prijmeni permission and field.
            if (osobaResponse.Prijmeni != null)
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.Prijmeni.stavSpecified,
                    osobaResponse.Prijmeni.stav, enOpravneniROB.Prijmeni, true);
                if (robNETOsoba.PrijmeniStav == "OK")
                {
                    if (osobaResponse.Prijmeni.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.Prijmeni.zmenaCas) < 0)
                        casAktualizace = osobaResponse.Prijmeni.zmenaCas;
                    robNETOsoba.Prijmeni = osobaResponse.Prijmeni.Value;
                }
            }
            else
            {
                robNETOsoba.PrijmeniStav =
                    Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech, enOpravneniROB.Prijmeni,
                        false);
            }

            if (robNETOsoba.PrijmeniStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");

            // Same pattern for the date of birth. The value is copied straight into NarozeniDatum.
            if (osobaResponse.DatumNarozeni != null)
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.DatumNarozeni.stavSpecified, osobaResponse.DatumNarozeni.stav,
                    enOpravneniROB.DatumNarozeni, true);
                if (robNETOsoba.NarozeniDatumStav == "OK")
                {
                    if (osobaResponse.DatumNarozeni.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.DatumNarozeni.zmenaCas) < 0)
                        casAktualizace = osobaResponse.DatumNarozeni.zmenaCas;
                    robNETOsoba.NarozeniDatum = osobaResponse.DatumNarozeni.Value;
                }
            }
            else
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.DatumNarozeni, false);
            }

            if (robNETOsoba.NarozeniDatumStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");

            // Place of birth uses the same status logic, but the value needs its concrete Item
            // type to be resolved into text.
            if (osobaResponse.MistoNarozeni != null)
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.MistoNarozeni.stavSpecified, osobaResponse.MistoNarozeni.stav,
                    enOpravneniROB.MistoNarozeni, true);
                if (robNETOsoba.NarozeniMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoNarozeni.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.MistoNarozeni.zmenaCas) < 0)
                        casAktualizace = osobaResponse.MistoNarozeni.zmenaCas;
                    // The cast assumes the element is a MistoNarozeniType. The checks below use an
                    // exact GetType match, so a derived type of either place class would fall
                    // through both branches and leave the text unset.
                    var mistoNarozeni = (MistoNarozeniType)osobaResponse.MistoNarozeni;
                    // A Czech place holds a numeric code in Value. It is turned into names only
                    // when jePouzitiLURuian is true.
                    if (mistoNarozeni.Item.GetType() == typeof(MistoCrType))
                    {
                        if (jePouzitiLURuian)
                        {
                            // The obec flag must be both specified and true for the code to be
                            // read as a municipality. In every other case it is read as an RnMOP,
                            // whose district is reached through its municipality.
                            if (((MistoCrType)mistoNarozeni.Item).obecSpecified &&
                                ((MistoCrType)mistoNarozeni.Item).obec)
                            {
                                var obec = new RnObec(((MistoCrType)mistoNarozeni.Item).Value);
                                robNETOsoba.NarozeniMistoText = obec.Nazev;
                                robNETOsoba.NarozeniOkresText = obec.RnOkres.Nazev;
                            }
                            else
                            {
                                var mop = new RnMOP(((MistoCrType)mistoNarozeni.Item).Value);
                                robNETOsoba.NarozeniMistoText = mop.Nazev;
                                robNETOsoba.NarozeniOkresText = mop.RnObec.RnOkres.Nazev;
                            }
                        }

                        // The raw code is used as the text when the RUIAN lookup is switched off,
                        // or when it left the text null. A NarozeniMistoText already set on
                        // robNETOsoba before the call would also skip this fallback.
                        if (robNETOsoba.NarozeniMistoText == null)
                            robNETOsoba.NarozeniMistoText = ((MistoCrType)mistoNarozeni.Item).Value.ToString();
                    }

                    // A foreign place copies its free-text name and the state value's ToString()
                    // form. Okres text is not set on this path.
                    if (mistoNarozeni.Item.GetType() == typeof(MistoSvetType))
                    {
                        robNETOsoba.NarozeniMistoText = ((MistoSvetType)mistoNarozeni.Item).MistoSvet;
                        robNETOsoba.NarozeniStatText = ((MistoSvetType)mistoNarozeni.Item).Stat.ToString();
                    }
                }
            }
            else
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false,
                    StavType.VDatech,
                    enOpravneniROB.MistoNarozeni, false);
            }

            if (robNETOsoba.NarozeniMistoTextStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");

            // Same pattern for the date of death, stored in UmrtiDatum.
            if (osobaResponse.DatumUmrti != null)
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.DatumUmrti.stavSpecified, osobaResponse.DatumUmrti.stav,
                    enOpravneniROB.DatumUmrti, true);
                if (robNETOsoba.UmrtiDatumStav == "OK")
                {
                    if (osobaResponse.DatumUmrti.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.DatumUmrti.zmenaCas) < 0)
                        casAktualizace = osobaResponse.DatumUmrti.zmenaCas;
                    robNETOsoba.UmrtiDatum = osobaResponse.DatumUmrti.Value;
                }
            }
            else
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.DatumUmrti, false);
            }

            if (robNETOsoba.UmrtiDatumStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");

            // Place of death mirrors the place-of-birth logic, writing to the Umrti fields.
            if (osobaResponse.MistoUmrti != null)
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.MistoUmrti.stavSpecified, osobaResponse.MistoUmrti.stav,
                    enOpravneniROB.MistoUmrti, true);
                if (robNETOsoba.UmrtiMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoUmrti.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.MistoUmrti.zmenaCas) < 0)
                        casAktualizace = osobaResponse.MistoUmrti.zmenaCas;
                    // The cast and exact-type checks work as for the place of birth. Only
                    // MistoCrType and MistoSvetType produce text.
                    var mistoUmrti = (MistoUmrtiType)osobaResponse.MistoUmrti;
                    if (mistoUmrti.Item.GetType() == typeof(MistoCrType))
                    {
                        if (jePouzitiLURuian)
                        {
                            if (((MistoCrType)mistoUmrti.Item).obecSpecified &&
                                ((MistoCrType)mistoUmrti.Item).obec)
                            {
                                var obec = new RnObec(((MistoCrType)mistoUmrti.Item).Value);
                                robNETOsoba.UmrtiMistoText = obec.Nazev;
                                robNETOsoba.UmrtiOkresText = obec.RnOkres.Nazev;
                            }
                            else
                            {
                                var mop = new RnMOP(((MistoCrType)mistoUmrti.Item).Value);
                                robNETOsoba.UmrtiMistoText = mop.Nazev;
                                robNETOsoba.UmrtiOkresText = mop.RnObec.RnOkres.Nazev;
                            }
                        }

                        // Falls back to the raw code, just as for the place of birth.
                        if (robNETOsoba.UmrtiMistoText == null)
                            robNETOsoba.UmrtiMistoText = ((MistoCrType)mistoUmrti.Item).Value.ToString();
                    }

                    if (mistoUmrti.Item.GetType() == typeof(MistoSvetType))
                    {
                        robNETOsoba.UmrtiMistoText = ((MistoSvetType)mistoUmrti.Item).MistoSvet;
                        robNETOsoba.UmrtiStatText = ((MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }
                }
            }
            else
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false,
                    StavType.VDatech,
                    enOpravneniROB.MistoUmrti, false);
            }

            if (robNETOsoba.UmrtiMistoTextStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");

            // Same pattern for the date the death decision took legal effect, stored in
            // UmrtiDatumPmRozhodnuti.
            if (osobaResponse.DatumPravniMociUmrti != null)
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.DatumPravniMociUmrti.stavSpecified, osobaResponse.DatumPravniMociUmrti.stav,
                    enOpravneniROB.DatumPravniMociUmrti, true);
                if (robNETOsoba.UmrtiDatumPmRozhodnutiStav == "OK")
                {
                    if (osobaResponse.DatumPravniMociUmrti.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.DatumPravniMociUmrti.zmenaCas) < 0)
                        casAktualizace = osobaResponse.DatumPravniMociUmrti.zmenaCas;
                    robNETOsoba.UmrtiDatumPmRozhodnuti = osobaResponse.DatumPravniMociUmrti.Value;
                }
            }
            else
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false,
                    StavType.VDatech,
                    enOpravneniROB.DatumPravniMociUmrti, false);
            }

            if (robNETOsoba.UmrtiDatumPmRozhodnutiStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");

            if (osobaResponse.Obcanstvi != null)
            {
                // The status is recomputed for each citizenship, so StatniObcanstviStav ends up
                // holding the status of the last element. An empty collection leaves
                // StatniObcanstviStav as it was on entry.
                foreach (var o in osobaResponse.Obcanstvi)
                {
                    // A value that was copied in an earlier iteration is kept even if a later
                    // element's status is not "OK".
                    robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, o.stavSpecified,
                        o.stav, enOpravneniROB.Obcanstvi, true);
                    if (robNETOsoba.StatniObcanstviStav == "OK")
                    {
                        if (o.zmenaCasSpecified && casAktualizace.CompareTo(o.zmenaCas) < 0) casAktualizace = o.zmenaCas;
                        // Citizenships that pass are joined with commas and no spaces. For
                        // example, two "OK" elements with values A and B give "A,B". A non-null
                        // StatniObcanstvi on entry gets the new values appended to it.
                        if (robNETOsoba.StatniObcanstvi == null)
                            robNETOsoba.StatniObcanstvi = o.Value.ToString();
                        else
                            robNETOsoba.StatniObcanstvi = robNETOsoba.StatniObcanstvi + "," + o.Value;
                    }
                }
            }
            else
            {
                robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.Obcanstvi, false);
            }

            if (robNETOsoba.StatniObcanstviStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");

            // Documents are handled by a helper that receives casAktualizace by ref, so a later
            // document change time can raise the shared maximum. Only the missing-element case
            // sets DokladyCislaStav here.
            if (osobaResponse.Doklady != null)
                vytvoreniSeznamuDokladu(autorizacniToken, osobaResponse.Doklady, robNETOsoba, ref casAktualizace);
            else
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.Doklad, false);

            if (robNETOsoba.DokladyCislaStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");

            // Same pattern for the data box, stored in Idds.
            if (osobaResponse.DatovaSchranka != null)
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.DatovaSchranka.stavSpecified, osobaResponse.DatovaSchranka.stav,
                    enOpravneniROB.DatovaSchrankaROB, true);
                if (robNETOsoba.IddsStav == "OK")
                {
                    if (osobaResponse.DatovaSchranka.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.DatovaSchranka.zmenaCas) < 0)
                        casAktualizace = osobaResponse.DatovaSchranka.zmenaCas;
                    robNETOsoba.Idds = osobaResponse.DatovaSchranka.Value;
                }
            }
            else
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.DatovaSchrankaROB, false);
            }

            if (robNETOsoba.IddsStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");

            // Residence address. Its change time both feeds the shared maximum and is stored on
            // its own in DatumZmenyTrvalyPobyt.
            if (osobaResponse.AdresaPobytu != null)
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.AdresaPobytu.stavSpecified, osobaResponse.AdresaPobytu.stav, enOpravneniROB.AdresaPobytu,
                    true);
                if (robNETOsoba.TrvalyPobytStav == "OK")
                {
                    // DatumZmenyTrvalyPobyt is set only when the change time is specified.
                    // Otherwise it is set to MinValue further down, unless it already had a value
                    // on entry.
                    if (osobaResponse.AdresaPobytu.zmenaCasSpecified)
                    {
                        if (casAktualizace.CompareTo(osobaResponse.AdresaPobytu.zmenaCas) < 0)
                            casAktualizace = osobaResponse.AdresaPobytu.zmenaCas;
                        robNETOsoba.DatumZmenyTrvalyPobyt = osobaResponse.AdresaPobytu.zmenaCas;
                    }

                    // The address code is resolved with the caller's online-access flag and login
                    // token, and JeAdresaUradu is copied alongside the address object.
                    robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto(osobaResponse.AdresaPobytu.Value, autorizacniToken,
                        jePozadovanOnlinePristup, prihlasovaciToken);
                    robNETOsoba.JeAdresaUradu = osobaResponse.AdresaPobytu.adresaUradu;
                }
            }
            else
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.VDatech,
                    enOpravneniROB.AdresaPobytu, false);
            }

            if (robNETOsoba.TrvalyPobytStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");

            if (osobaResponse.DorucovaciAdresa != null)
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken,
                    osobaResponse.DorucovaciAdresa.stavSpecified, osobaResponse.DorucovaciAdresa.stav,
                    enOpravneniROB.DorucovaciAdresa, true);
                if (robNETOsoba.DorucovaciAdresaStav == "OK")
                {
                    if (osobaResponse.DorucovaciAdresa.zmenaCasSpecified &&
                        casAktualizace.CompareTo(osobaResponse.DorucovaciAdresa.zmenaCas) < 0)
                        casAktualizace = osobaResponse.DorucovaciAdresa.zmenaCas;

                    // The Czech address code is resolved only when AdresaCrSpecified is set. A
                    // delivery address can carry this, AdresaOstatni, or both.
                    if (osobaResponse.DorucovaciAdresa.AdresaCrSpecified)
                        robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto(
                            osobaResponse.DorucovaciAdresa.AdresaCr, autorizacniToken,
                            jePozadovanOnlinePristup, prihlasovaciToken);

                    if (osobaResponse.DorucovaciAdresa.AdresaOstatni != null)
                    {
                        // Without typAdresySpecified, AdresaOstatni goes to DorucovaciAdresaText.
                        // PostaPoBoxem and Ostatni both end up in DorucovaciAdresaText. DataboxDS
                        // and PostovniPrihradka each have a field of their own.
                        if (osobaResponse.DorucovaciAdresa.typAdresySpecified)
                            switch (osobaResponse.DorucovaciAdresa.typAdresy)
                            {
                                // With typAdresy specified, a value outside these four cases
                                // assigns nothing from AdresaOstatni.
                                case TypDorucovaciAdresyType.DataboxDS:
                                    robNETOsoba.DorucovaciAdresaDodavaciSchranka =
                                        osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.PostaPoBoxem:
                                    robNETOsoba.DorucovaciAdresaText =
                                        osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.PostovniPrihradka:
                                    robNETOsoba.DorucovaciAdresaPostovniPrihradka =
                                        osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.Ostatni:
                                    robNETOsoba.DorucovaciAdresaText =
                                        osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                            }
                        else
                        {
                            robNETOsoba.DorucovaciAdresaText =
                                osobaResponse.DorucovaciAdresa.AdresaOstatni;
                        }
                    }
                }
            }
            else
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false,
                    StavType.VDatech,
                    enOpravneniROB.DorucovaciAdresa, false);
            }

            if (robNETOsoba.DorucovaciAdresaStav != "Není oprávnění")
                nastaveniVratilo.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");

            // Assigned only after every item, including the documents helper, has had a chance to
            // raise casAktualizace.
            robNETOsoba.DatumAktualizace = casAktualizace;

            // A residence with no specified change time gets MinValue instead of null, matching
            // the no-change default used for DatumAktualizace.
            if (!robNETOsoba.DatumZmenyTrvalyPobyt.HasValue)
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue;
            if (!robNETOsoba.DatumAktualizace.HasValue)
                robNETOsoba.DatumAktualizace = DateTime.MinValue;


            // The verification time is the response time passed in by the caller, not any change
            // time read from the data.
            robNETOsoba.DatumOvereni = casOdpovedi;
            // The caller receives the builder itself, with its trailing ", " still in place.
            return nastaveniVratilo;
        }
    }
}
