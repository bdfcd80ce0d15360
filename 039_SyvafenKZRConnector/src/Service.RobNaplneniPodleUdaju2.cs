/*
 * Fills a RobNetOsoba from one person record of an ISZR RobCtiPodleUdaju2 response and reports
 * which items the caller may see. Each item block follows the same pattern. It computes a state
 * string from the authorization token and the item's own state. It copies the value only when that
 * state is "OK" and raises the running latest-change time from the item's zmenaCas. It then
 * appends the item's Czech name to the returned builder unless the state is "Není oprávnění".
 * Places of birth and death may be looked up through RnObec or RnMOP, addresses go through
 * RuianCtiPrvekAdresniMisto, and documents and certificates go to separate helpers that share the
 * latest-change time by reference.
 */
using System;
using System.Text;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using Syvafen.KZR.Business;
using Syvafen.IDM.Business;
using Syvafen.IDM;
using System.Linq;
using System.ServiceModel;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Changes robNETOsoba in place and returns the item names as a StringBuilder. response
        /// supplies only the Aifo map and the response time. jePozadovanOnlinePristup and
        /// prihlasovaciToken are only passed on to the address lookups, and jePouzitiLURuian only
        /// decides whether Czech places are looked up by code. The blocks run in a fixed order, so
        /// the names in the returned builder always follow that order.
        /// </summary>
        private static StringBuilder naplneniAtributuRobNetOsobaPodleUdaju2(ISZR.RobCtiPodleUdaju2.RobCtiPodleUdaju2ResponseType response, RobNetOsoba robNETOsoba, RobCtiPodleUdajuDataResponseTypeOsoba osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jePouzitiLURuian)
        {
            // Collects Czech item names, each followed by ", ", so a non-empty result always ends
            // in a comma and a space. For example, if only the name and surname items pass the
            // permission check, it holds those two names in that order, each with its separator.
            // It stays empty when every item reports "Není oprávnění".
            StringBuilder CIS = new StringBuilder();
            // Running maximum of zmenaCas over the items accepted as "OK", also raised by the
            // document and certificate helpers through ref. Starting at MinValue means the first
            // specified time later than MinValue replaces it. If no accepted item carries a time,
            // it is still MinValue when it is written to DatumAktualizace.
            DateTime maxDatumAktualizace = DateTime.MinValue;

            #region Načtení AIFO

            // A missing element is not an error. The else branch still computes a state, passing
            // false for stavSpecified, the nespravny state and false as the last argument.
            // AifoStav is therefore set in both branches, and the permission check below always
            // reads a fresh value.
            if (osobaResponse.Aifo != null)
            {
                // The state string decides everything after it: only "OK" copies the value, and
                // only "Není oprávnění" keeps the item's name out of the result. Any other string
                // leaves the Aifo already on the person untouched.
                robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Aifo.stavSpecified, osobaResponse.Aifo.stav, enOpravneniROB.Aifo, true);
                if (robNETOsoba.AifoStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Aifo.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Aifo.zmenaCas)<0)
                    {
                        maxDatumAktualizace = osobaResponse.Aifo.zmenaCas;
                    }

                    // The raw value is not stored as is; it is passed with the response's MapaAifo
                    // to DejAifo, so the stored Aifo depends on that map as well as on this
                    // record.
                    robNETOsoba.Aifo = ISZR.ZpracovaniCommon.DejAifo(response.MapaAifo, osobaResponse.Aifo.Value);
                }
            }
            else
                robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Aifo, false);
            // The name is added for every state except "Není oprávnění", including states where no
            // value was copied. The list therefore names the items that passed this check, not the
            // items that were actually filled.
            if (robNETOsoba.AifoStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");

            #endregion

            #region Načtení Jméno

            // Same pattern as the Aifo block, except that the value is copied directly without any
            // mapping.
            if (osobaResponse.Jmeno != null)
            {
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Jmeno.stavSpecified, osobaResponse.Jmeno.stav, enOpravneniROB.Jmeno, true);
                if (robNETOsoba.JmenoStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Jmeno.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Jmeno.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.Jmeno.zmenaCas;
                    }

                    robNETOsoba.Jmeno = osobaResponse.Jmeno.Value;
                }
            }
            else
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Jmeno, false);
            if (robNETOsoba.JmenoStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");

            #endregion

            #region Načtení Prijmeni

            if (osobaResponse.Prijmeni != null)
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Prijmeni.stavSpecified, osobaResponse.Prijmeni.stav, enOpravneniROB.Prijmeni, true);
                if (robNETOsoba.PrijmeniStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Prijmeni.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Prijmeni.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.Prijmeni.zmenaCas;
                    }

                    robNETOsoba.Prijmeni = osobaResponse.Prijmeni.Value;
                }
            }
            else
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Prijmeni, false);
            if (robNETOsoba.PrijmeniStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");

            #endregion

            #region Načtení NarozeniDatum

            // Same pattern; the date is stored unchanged in NarozeniDatum.
            if (osobaResponse.DatumNarozeni != null)
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumNarozeni.stavSpecified, osobaResponse.DatumNarozeni.stav, enOpravneniROB.DatumNarozeni, true);
                if (robNETOsoba.NarozeniDatumStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.DatumNarozeni.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.DatumNarozeni.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.DatumNarozeni.zmenaCas;
                    }

                    robNETOsoba.NarozeniDatum = osobaResponse.DatumNarozeni.Value;
                }
            }
            else
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.DatumNarozeni, false);

            if (robNETOsoba.NarozeniDatumStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");

            #endregion

            #region Načtení MistoNarozeni

            // Same state and date handling as the other items, but the value is a place that needs
            // to be turned into text.
            if (osobaResponse.MistoNarozeni != null)
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoNarozeni.stavSpecified, osobaResponse.MistoNarozeni.stav, enOpravneniROB.MistoNarozeni, true);
                if (robNETOsoba.NarozeniMistoTextStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.MistoNarozeni.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.MistoNarozeni.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.MistoNarozeni.zmenaCas;
                    }


                    // Item is matched by exact runtime type, not by is or as. A subclass of
                    // MistoCrType or MistoSvetType, or any other type, matches neither branch and
                    // leaves the place fields as they were, while the state stays "OK".
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoCrType))
                    {
                        // jsme v centrálním registru

                        if (jePouzitiLURuian)
                        {
                            MistoCrType mistoCr = (MistoCrType)osobaResponse.MistoNarozeni.Item;
                            // The obec flag counts only when obecSpecified is also true. An
                            // unspecified or false flag sends the code to RnMOP, so the same
                            // numeric Value is read as an RnObec code in one case and as an RnMOP
                            // code in the other.
                            if (mistoCr.obecSpecified && mistoCr.obec)
                            {
                                // RnObec gives both the place name and, through RnOkres, the okres
                                // name.
                                RnObec obec = new RnObec(mistoCr.Value);
                                robNETOsoba.NarozeniMistoText = obec.Nazev;
                                robNETOsoba.NarozeniOkresText = obec.RnOkres.Nazev;
                            }
                            else
                            {
                                // For RnMOP the okres is reached one level deeper, through its
                                // RnObec.
                                RnMOP mop = new RnMOP(mistoCr.Value);
                                robNETOsoba.NarozeniMistoText = mop.Nazev;
                                robNETOsoba.NarozeniOkresText = mop.RnObec.RnOkres.Nazev;
                            }
                        }

                        // Fallback for when the lookup was skipped (jePouzitiLURuian false) or
                        // gave a null name: the place text becomes the numeric code as a string.
                        // If the lookup is skipped, a NarozeniMistoText already on the person
                        // before the call is kept instead.
                        if (robNETOsoba.NarozeniMistoText == null)
                            robNETOsoba.NarozeniMistoText = ((MistoCrType)osobaResponse.MistoNarozeni.Item).Value.ToString(); // Value == kód CS do RUIAN aplikace
                    }
                    else if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoSvetType))
                    {
                        // A place abroad has free text and a state value. The state is stored
                        // through ToString, and this branch sets no okres text.
                        robNETOsoba.NarozeniMistoText = ((MistoSvetType)osobaResponse.MistoNarozeni.Item).MistoSvet;
                        robNETOsoba.NarozeniStatText = ((MistoSvetType)osobaResponse.MistoNarozeni.Item).Stat.ToString();
                    }
                }
            }
            else
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.MistoNarozeni, false);

            if (robNETOsoba.NarozeniMistoTextStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");

            #endregion

            #region Načtení UmrtiDatum

            // Same pattern; the date is stored unchanged in UmrtiDatum.
            if (osobaResponse.DatumUmrti != null)
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumUmrti.stavSpecified, osobaResponse.DatumUmrti.stav, enOpravneniROB.DatumUmrti, true);
                if (robNETOsoba.UmrtiDatumStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.DatumUmrti.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.DatumUmrti.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.DatumUmrti.zmenaCas;
                    }

                    robNETOsoba.UmrtiDatum = osobaResponse.DatumUmrti.Value;
                }
            }
            else
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.DatumUmrti, false);

            if (robNETOsoba.UmrtiDatumStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");

            #endregion

            #region Načtení UmrtiMisto

            // Same state and date handling as the other items; the place text is built below.
            if (osobaResponse.MistoUmrti != null)
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoUmrti.stavSpecified, osobaResponse.MistoUmrti.stav, enOpravneniROB.MistoUmrti, true);
                if (robNETOsoba.UmrtiMistoTextStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.MistoUmrti.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.MistoUmrti.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.MistoUmrti.zmenaCas;
                    }

                    // Follows the place-of-birth logic but writes the Umrti fields, including the
                    // same RnObec/RnMOP choice and the same fallback to the code text.
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoCrType))
                    {
                        // jsme v centrálním registru

                        if (jePouzitiLURuian)
                        {
                            MistoCrType mistoCr = (MistoCrType)osobaResponse.MistoUmrti.Item;
                            if (mistoCr.obecSpecified && mistoCr.obec)
                            {
                                RnObec obec = new RnObec(mistoCr.Value);
                                robNETOsoba.UmrtiMistoText = obec.Nazev;
                                robNETOsoba.UmrtiOkresText = obec.RnOkres.Nazev;
                            }
                            else
                            {
                                RnMOP mop = new RnMOP(mistoCr.Value);
                                robNETOsoba.UmrtiMistoText = mop.Nazev;
                                robNETOsoba.UmrtiOkresText = mop.RnObec.RnOkres.Nazev;
                            }
                        }

                        if (robNETOsoba.UmrtiMistoText == null)
                            robNETOsoba.UmrtiMistoText = ((MistoCrType)osobaResponse.MistoUmrti.Item).Value.ToString(); // Value == kód CS do RUIAN aplikace
                    }
                    else if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoSvetType))
                    {
                        robNETOsoba.UmrtiMistoText = ((MistoSvetType)osobaResponse.MistoUmrti.Item).MistoSvet;
                        robNETOsoba.UmrtiStatText = ((MistoSvetType)osobaResponse.MistoUmrti.Item).Stat.ToString();
                    }
                }
            }
            else
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.MistoUmrti, false);
            if (robNETOsoba.UmrtiMistoTextStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");

            #endregion

            #region Načtení UmrtiDatumPmRozhodnuti

            // The response item DatumPravniMociUmrti is stored in UmrtiDatumPmRozhodnuti, and its
            // permission is checked under enOpravneniROB.DatumPravniMociUmrti.
            if (osobaResponse.DatumPravniMociUmrti != null)
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumPravniMociUmrti.stavSpecified, osobaResponse.DatumPravniMociUmrti.stav, enOpravneniROB.DatumPravniMociUmrti, true);
                if (robNETOsoba.UmrtiDatumPmRozhodnutiStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.DatumPravniMociUmrti.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.DatumPravniMociUmrti.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.DatumPravniMociUmrti.zmenaCas;
                    }

                    robNETOsoba.UmrtiDatumPmRozhodnuti = osobaResponse.DatumPravniMociUmrti.Value;
                }
            }
            else
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.DatumPravniMociUmrti, false);

            if (robNETOsoba.UmrtiDatumPmRozhodnutiStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");

            #endregion

            #region Načtení StatniObcanstvi

            // Citizenship arrives as a collection, so the state, date and value logic run once per
            // record instead of once per item.
            if (osobaResponse.Obcanstvi != null)
            {
                foreach (ObcanstviStavType zaznam in osobaResponse.Obcanstvi)
                {
                    // StatniObcanstviStav is overwritten on each pass, so the permission check
                    // below reads the state of the last record only. An empty collection sets no
                    // state here, and the check then reads whatever the person already held.
                    robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, zaznam.stavSpecified, zaznam.stav, enOpravneniROB.Obcanstvi, true);

                    if (robNETOsoba.StatniObcanstviStav == "OK")
                    {
                        // datum nejnovejšího záznamu v získávaných hodnotách
                        if (zaznam.zmenaCasSpecified && maxDatumAktualizace.CompareTo(zaznam.zmenaCas) < 0)
                        {
                            maxDatumAktualizace = zaznam.zmenaCas;
                        }

                        // Accepted values are joined with commas in response order. For records A,
                        // B and C where B is not "OK", the result is "A,C". Because the join
                        // starts from the existing field, a value already on the person before the
                        // call is extended rather than replaced.
                        if (robNETOsoba.StatniObcanstvi == null)
                            robNETOsoba.StatniObcanstvi = zaznam.Value.ToString();
                        else
                            robNETOsoba.StatniObcanstvi += "," + zaznam.Value.ToString();
                    }
                }
            }
            else
                robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Obcanstvi, false);

            if (robNETOsoba.StatniObcanstviStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");

            #endregion

            #region Načtení DokladyCislo

            // Documents are handled by vytvoreniSeznamuDokladu, which gets maxDatumAktualizace by
            // reference so its dates can raise the running maximum.
            if (osobaResponse.Doklady != null)
            {
                vytvoreniSeznamuDokladu(autorizacniToken, osobaResponse.Doklady, robNETOsoba, ref maxDatumAktualizace);
            }
            else
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Doklad, false);

            // This method assigns DokladyCislaStav only when Doklady is null. Otherwise the check
            // reads whatever value the helper left in it.
            if (robNETOsoba.DokladyCislaStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");

            #endregion

            #region Načtení Idds

            if (osobaResponse.DatovaSchranka != null)
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatovaSchranka.stavSpecified, osobaResponse.DatovaSchranka.stav, enOpravneniROB.DatovaSchrankaROB, true);
                if (robNETOsoba.IddsStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.DatovaSchranka.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.DatovaSchranka.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.DatovaSchranka.zmenaCas;
                    }

                    robNETOsoba.Idds = osobaResponse.DatovaSchranka.Value;
                }
            }
            else
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.DatovaSchrankaROB, false);

            if (robNETOsoba.IddsStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");

            #endregion

            #region Načtení TrvalyPobyt

            // Same state pattern, but the value is an address code that is looked up and not
            // copied.
            if (osobaResponse.AdresaPobytu != null)
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.AdresaPobytu.stavSpecified, osobaResponse.AdresaPobytu.stav, enOpravneniROB.AdresaPobytu, true);
                if (robNETOsoba.TrvalyPobytStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.AdresaPobytu.zmenaCasSpecified)
                    {
                        if (maxDatumAktualizace.CompareTo(osobaResponse.AdresaPobytu.zmenaCas) < 0)
                        {
                            maxDatumAktualizace = osobaResponse.AdresaPobytu.zmenaCas;
                        }

                        // The residence change time is also stored on its own, whether or not it
                        // raises the running maximum. When zmenaCas is unspecified, this field is
                        // left as it was and may be defaulted to MinValue at the end.
                        robNETOsoba.DatumZmenyTrvalyPobyt = osobaResponse.AdresaPobytu.zmenaCas;
                    }
                    AdresaPobytuType adresaPobyt= osobaResponse.AdresaPobytu;
                    // Turns the address code into an object through RuianCtiPrvekAdresniMisto; the
                    // online-access flag and the login token are used only here and for the
                    // delivery address.
                    robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto(adresaPobyt.Value, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    // The adresaUradu flag is copied only on the "OK" path together with the
                    // address object.
                    robNETOsoba.JeAdresaUradu = osobaResponse.AdresaPobytu.adresaUradu;
                }
            }
            else
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.AdresaPobytu, false);

            if (robNETOsoba.TrvalyPobytStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");
            #endregion

            #region Načtení DorucovaciAdresa

            if (osobaResponse.DorucovaciAdresa != null)
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DorucovaciAdresa.stavSpecified, osobaResponse.DorucovaciAdresa.stav, enOpravneniROB.DorucovaciAdresa, true);
                if (robNETOsoba.DorucovaciAdresaStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.DorucovaciAdresa.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.DorucovaciAdresa.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.DorucovaciAdresa.zmenaCas;
                    }

                    // The Czech address and the other address text are handled separately. A
                    // response carrying both fills the address object and one of the text fields.
                    if (osobaResponse.DorucovaciAdresa.AdresaCrSpecified)
                        robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto(osobaResponse.DorucovaciAdresa.AdresaCr, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);

                    if (osobaResponse.DorucovaciAdresa.AdresaOstatni != null)
                    {
                        // With a specified type, D goes to DodavaciSchranka, P goes to
                        // PostovniPrihradka, and both Z and A go to DorucovaciAdresaText. Without
                        // a specified type, the text always goes to DorucovaciAdresaText.
                        if (osobaResponse.DorucovaciAdresa.typAdresySpecified == true)
                        {
                            switch (osobaResponse.DorucovaciAdresa.typAdresy)
                            {
                                case TypDorucovaciAdresyType.D:
                                    robNETOsoba.DorucovaciAdresaDodavaciSchranka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.P:
                                    robNETOsoba.DorucovaciAdresaPostovniPrihradka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.Z:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.A:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                // Any other type drops the AdresaOstatni text, while
                                // DorucovaciAdresaStav stays "OK" and the item's name is still
                                // added below.
                                default:
                                    break;
                            }
                        }
                        else
                            robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                    }
                }
            }
            else
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.DorucovaciAdresa, false);

            if (robNETOsoba.DorucovaciAdresaStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");
            #endregion

            #region Načtení RodnePrijmeni

            // Same pattern; the value is copied as is into RodnePrijmeni.
            if (osobaResponse.RodnePrijmeni != null)
            {
                robNETOsoba.RodnePrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.RodnePrijmeni.stavSpecified, osobaResponse.RodnePrijmeni.stav, enOpravneniROB.RodnePrijmeni, true);
                if (robNETOsoba.RodnePrijmeniStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.RodnePrijmeni.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.RodnePrijmeni.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.RodnePrijmeni.zmenaCas;
                    }

                    robNETOsoba.RodnePrijmeni = osobaResponse.RodnePrijmeni.Value;
                }
            }
            else
                robNETOsoba.RodnePrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.RodnePrijmeni, false);

            if (robNETOsoba.RodnePrijmeniStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodnePrijmeni) + ", ");

            #endregion

            #region Načtení Pohlavi

            // Same pattern; the value is stored as its ToString text, not as the response's own
            // type.
            if (osobaResponse.Pohlavi != null)
            {
                robNETOsoba.PohlaviStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Pohlavi.stavSpecified, osobaResponse.Pohlavi.stav, enOpravneniROB.Pohlavi, true);
                if (robNETOsoba.PohlaviStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Pohlavi.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Pohlavi.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.Pohlavi.zmenaCas;
                    }

                    robNETOsoba.Pohlavi = osobaResponse.Pohlavi.Value.ToString();
                }
            }
            else
                robNETOsoba.PohlaviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Pohlavi, false);

            if (robNETOsoba.PohlaviStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Pohlavi) + ", ");

            #endregion

            #region Načtení RodinnyStavPartnerstvi

            // Same pattern; like Pohlavi, the value is stored as its ToString text.
            if (osobaResponse.RodinnyStavPartnerstvi != null)
            {
                robNETOsoba.RodinnyStavPartnerstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.RodinnyStavPartnerstvi.stavSpecified, osobaResponse.RodinnyStavPartnerstvi.stav, enOpravneniROB.RodinnyStavPartnerstvi, true);
                if (robNETOsoba.RodinnyStavPartnerstviStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.RodinnyStavPartnerstvi.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.RodinnyStavPartnerstvi.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.RodinnyStavPartnerstvi.zmenaCas;
                    }

                    robNETOsoba.RodinnyStavPartnerstvi = osobaResponse.RodinnyStavPartnerstvi.Value.ToString();
                }
            }
            else
                robNETOsoba.RodinnyStavPartnerstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.RodinnyStavPartnerstvi, false);

            if (robNETOsoba.RodinnyStavPartnerstviStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodinnyStavPartnerstvi) + ", ");

            #endregion

            #region Načtení OmezeniSvepravnostiStav

            // Same pattern; the value is converted with ToString before it is stored in
            // OmezeniSvepravnosti.
            if (osobaResponse.OmezeniSvepravnosti != null)
            {
                robNETOsoba.OmezeniSvepravnostiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.OmezeniSvepravnosti.stavSpecified, osobaResponse.OmezeniSvepravnosti.stav, enOpravneniROB.OmezeniSvepravnosti, true);
                if (robNETOsoba.OmezeniSvepravnostiStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.OmezeniSvepravnosti.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.OmezeniSvepravnosti.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.OmezeniSvepravnosti.zmenaCas;
                    }

                    robNETOsoba.OmezeniSvepravnosti = osobaResponse.OmezeniSvepravnosti.Value.ToString();
                }
            }
            else
                robNETOsoba.OmezeniSvepravnostiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.OmezeniSvepravnosti, false);

            if (robNETOsoba.OmezeniSvepravnostiStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.OmezeniSvepravnosti) + ", ");

            #endregion

            #region Načtení Email

            // Same pattern; the value is copied as is into Email.
            if (osobaResponse.Email != null)
            {
                robNETOsoba.EmailStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Email.stavSpecified, osobaResponse.Email.stav, enOpravneniROB.Email, true);
                if (robNETOsoba.EmailStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Email.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Email.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.Email.zmenaCas;
                    }

                    robNETOsoba.Email = osobaResponse.Email.Value;
                }
            }
            else
                robNETOsoba.EmailStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Email, false);

            if (robNETOsoba.EmailStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Email) + ", ");

            #endregion

            #region Načtení Telefon

            // Same pattern; the value is copied as is into Telefon.
            if (osobaResponse.Telefon != null)
            {
                robNETOsoba.TelefonStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Telefon.stavSpecified, osobaResponse.Telefon.stav, enOpravneniROB.Telefon, true);
                if (robNETOsoba.TelefonStav == "OK")
                {
                    // datum nejnovejšího záznamu v získávaných hodnotách
                    if (osobaResponse.Telefon.zmenaCasSpecified && maxDatumAktualizace.CompareTo(osobaResponse.Telefon.zmenaCas) < 0)
                    {
                        maxDatumAktualizace = osobaResponse.Telefon.zmenaCas;
                    }

                    robNETOsoba.Telefon = osobaResponse.Telefon.Value;
                }
            }
            else
                robNETOsoba.TelefonStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Telefon, false);

            if (robNETOsoba.TelefonStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Telefon) + ", ");

            #endregion

            #region Načtení Certifikat

            // Certificates go to vytvoreniSeznamuCertifikatu, which also gets the running maximum
            // by reference. As with documents, CertifikatyStav is set here only in the null
            // branch.
            if (osobaResponse.Certifikaty != null)
            {
                vytvoreniSeznamuCertifikatu(autorizacniToken, osobaResponse.Certifikaty, robNETOsoba, ref maxDatumAktualizace);
            }
            else
                robNETOsoba.CertifikatyStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, Syvafen.IDM.ISZR.StavType.nespravny, enOpravneniROB.Certifikat, false);

            if (robNETOsoba.CertifikatyStav != "Není oprávnění")
                CIS.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Certifikat) + ", ");

            #endregion
            // Written after all blocks, so it includes dates raised by the document and
            // certificate helpers. For example, if Jmeno and AdresaPobytu are both "OK" with times
            // and AdresaPobytu changed later, the AdresaPobytu time is kept. If no accepted item
            // has a time, this is MinValue.
            robNETOsoba.DatumAktualizace = maxDatumAktualizace;
            //spoločné pre každý nový záznam
            if (!robNETOsoba.DatumZmenyTrvalyPobyt.HasValue)
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue; // tuto hodnotu pak porovnáme s CompareTo - kdybychom nastavili na null, tak tam MinValue není rozpoznaný a porovnej se nebude dit
            // Defaults DatumAktualizace to MinValue in the same way as DatumZmenyTrvalyPobyt just
            // above, so later CompareTo comparisons see MinValue and not null.
            if (!robNETOsoba.DatumAktualizace.HasValue)
                robNETOsoba.DatumAktualizace = DateTime.MinValue;

            // DatumOvereni takes the response time from OdpovedInfo whatever items were accepted,
            // so it is set even when every item was rejected.
            robNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // The builder is returned as built, including the ", " after the last name, so
            // trimming is left to the caller.
            return CIS;
        }
    }
}
