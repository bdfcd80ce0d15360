/*
 * Copies one person's register data from a RobOsoba onto the outgoing RobNetOsoba, one item at a
 * time. Each item gets a status of "OK" or "Nejsou data". For each filled item it appends that
 * item's Czech label from autorizacniToken.CeskyNazevPolozky to a StringBuilder, which it returns
 * to the caller. Document lists and certificate lists are built by the vytvoreniSeznamuDokladu and
 * vytvoreniSeznamuCertifikatu helpers. Address codes become address objects through
 * RuianCtiPrvekAdresniMisto, which also receives the access token, the online flag and the login
 * token. Birth and death places come from linked RUIAN objects when jePouzitiLURuian is true, and
 * from the raw code as text otherwise.
 */
using System;
using System.ComponentModel.Composition;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.ServiceModel;
using System.Text;
using Syvafen.Core;
using Syvafen.Core.Connector;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Helpers;
using Syvafen.Services.KZR.RUIANWS;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Mutates robNETOsoba in place and returns the labels of the items it filled, in the order
        /// the checks run. Every label is followed by ", ", so with only Jmeno and Prijmeni filled
        /// the result is "&lt;Jmeno label&gt;, &lt;Prijmeni label&gt;, ". A person with no data
        /// yields an empty builder.
        /// </summary>
        private static StringBuilder naplneniAtributuRobNetOsoba(RobNetOsoba robNETOsoba, RobOsoba robOsoba, AutorizacniToken autorizacniToken, Boolean jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, Boolean jePouzitiLURuian)
        {
            // Collects the labels of the items that were actually filled; the caller receives it
            // as the list of authorized items.
            var vytvorenaAutorizace = new StringBuilder();
            // An empty Guid counts as "no AIFO", so the value is only copied when the identifier
            // is set.
            if (!robOsoba.Aifo.Equals(Guid.Empty))
            {
                robNETOsoba.AifoStav = "OK";
                robNETOsoba.Aifo = robOsoba.Aifo;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");
            }
            else
            {
                robNETOsoba.AifoStav = "Nejsou data";
            }
            // Text items use IsNullOrWhiteSpace, so a name of only spaces is reported as "Nejsou
            // data" and is not copied.
            if (!String.IsNullOrWhiteSpace(robOsoba.Jmeno))
            {
                robNETOsoba.JmenoStav = "OK";
                robNETOsoba.Jmeno = robOsoba.Jmeno;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");
            }
            else
            {
                robNETOsoba.JmenoStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.Prijmeni))
            {
                robNETOsoba.PrijmeniStav = "OK";
                robNETOsoba.Prijmeni = robOsoba.Prijmeni;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");
            }
            else
            {
                robNETOsoba.PrijmeniStav = "Nejsou data";
            }
            // A birth date equal to Defaults.DefaultDatetime is treated as missing rather than as
            // a real date.
            if (!robOsoba.NarozeniDatum.Equals(Syvafen.Core.Defaults.DefaultDatetime))
            {
                robNETOsoba.NarozeniDatumStav = "OK";
                robNETOsoba.NarozeniDatum = robOsoba.NarozeniDatum;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");
            }
            else
            {
                robNETOsoba.NarozeniDatumStav = "Nejsou data";
            }
            // Tracks whether any of the three birth-place sources supplied a value, so the status
            // and label are set once after all three checks.
            Boolean naplnenoNarMisto = false;
            // The municipality code is checked first, and later sources overwrite
            // NarozeniMistoText. For example, if both the municipality and the MOP code are set
            // with lookup enabled, the MOP name and its district remain.
            if (robOsoba.NarozeniMistoObecKod.HasValue)
            {
                naplnenoNarMisto = true;
                if (jePouzitiLURuian)
                {
                    // The district name is read through RnOkres of the linked municipality object,
                    // so this branch relies on that object being loaded whenever the code has a
                    // value.
                    robNETOsoba.NarozeniMistoText = robOsoba.NarozeniMistoObecObj.Nazev;
                    robNETOsoba.NarozeniOkresText = robOsoba.NarozeniMistoObecObj.RnOkres.Nazev;
                }
                else
                    robNETOsoba.NarozeniMistoText = robOsoba.NarozeniMistoObecKod.ToString();
            }
            // For a MOP the district is reached one level deeper, through its municipality
            // (RnObec) and then RnOkres.
            if (robOsoba.NarozeniMistoMOPKod.HasValue)
            {
                naplnenoNarMisto = true;
                if (jePouzitiLURuian)
                {
                    robNETOsoba.NarozeniMistoText = robOsoba.NarozeniMistoMOPObj.Nazev;
                    robNETOsoba.NarozeniOkresText = robOsoba.NarozeniMistoMOPObj.RnObec.RnOkres.Nazev;
                }
                else
                    robNETOsoba.NarozeniMistoText = robOsoba.NarozeniMistoMOPKod.ToString();
            }
            // Free-text birth place wins over both codes and also sets the state text. A district
            // written by an earlier branch is left in place.
            if (robOsoba.NarozeniMistoText != null)
            {
                naplnenoNarMisto = true;
                robNETOsoba.NarozeniMistoText = robOsoba.NarozeniMistoText;
                robNETOsoba.NarozeniStatText = robOsoba.NarozeniMistoStatText;
            }
            // A single "OK" and label covers all three sources, so the caller cannot tell from the
            // status which source filled the place.
            if (naplnenoNarMisto)
            {
                robNETOsoba.NarozeniMistoTextStav = "OK";
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");
            }
            else
            {
                robNETOsoba.NarozeniMistoTextStav = "Nejsou data";
            }
            // The death date is nullable, so it must both have a value and differ from the default
            // date to count as present.
            if (robOsoba.UmrtiDatum.HasValue && !robOsoba.UmrtiDatum.Equals(Syvafen.Core.Defaults.DefaultDatetime))
            {
                robNETOsoba.UmrtiDatumStav = "OK";
                robNETOsoba.UmrtiDatum = robOsoba.UmrtiDatum;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");
            }
            else
            {
                robNETOsoba.UmrtiDatumStav = "Nejsou data";
            }
            // Death place follows the same three-source precedence as birth place: municipality
            // code, then MOP code, then free text, with the last present one winning.
            Boolean naplnenoUmrtMisto = false;
            if (robOsoba.UmrtiMistoObecKod.HasValue)
            {
                naplnenoUmrtMisto = true;
                if (jePouzitiLURuian)
                {
                    robNETOsoba.UmrtiMistoText = robOsoba.UmrtiMistoObecObj.Nazev;
                    robNETOsoba.UmrtiOkresText = robOsoba.UmrtiMistoObecObj.RnOkres.Nazev;
                }
                else
                    robNETOsoba.UmrtiMistoText = robOsoba.UmrtiMistoObecKod.ToString();
            }
            if (robOsoba.UmrtiMistoMOPKod.HasValue)
            {
                naplnenoUmrtMisto = true;
                if (jePouzitiLURuian)
                {
                    robNETOsoba.UmrtiMistoText = robOsoba.UmrtiMistoMOPObj.Nazev;
                    robNETOsoba.UmrtiOkresText = robOsoba.UmrtiMistoMOPObj.RnObec.RnOkres.Nazev;
                }
                else
                    robNETOsoba.UmrtiMistoText = robOsoba.UmrtiMistoMOPKod.ToString();
            }
            if (robOsoba.UmrtiMistoText != null)
            {
                naplnenoUmrtMisto = true;
                robNETOsoba.UmrtiMistoText = robOsoba.UmrtiMistoText;
                robNETOsoba.UmrtiStatText = robOsoba.UmrtiMistoStatText;
            }
            if (naplnenoUmrtMisto)
            {
                robNETOsoba.UmrtiMistoTextStav = "OK";
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");
            }
            else
            {
                robNETOsoba.UmrtiMistoTextStav = "Nejsou data";
            }
            // The date the death decision took legal effect uses the same nullable-and-not-default
            // test as the death date.
            if (robOsoba.UmrtiDatumPmRozhodnuti.HasValue && !robOsoba.UmrtiDatumPmRozhodnuti.Equals(Syvafen.Core.Defaults.DefaultDatetime))
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = "OK";
                robNETOsoba.UmrtiDatumPmRozhodnuti = robOsoba.UmrtiDatumPmRozhodnuti;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");
            }
            else
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.StatniObcanstvi))
            {
                robNETOsoba.StatniObcanstviStav = "OK";
                robNETOsoba.StatniObcanstvi = robOsoba.StatniObcanstvi;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");
            }
            else
            {
                robNETOsoba.StatniObcanstviStav = "Nejsou data";
            }
            // When the person has at least one document, the helper writes the document list onto
            // robNETOsoba; an empty list only sets the status.
            if (robOsoba.RobDokladSeznam.Count > 0)
            {
                robNETOsoba.DokladyCislaStav = "OK";
                vytvoreniSeznamuDokladu(robOsoba, robNETOsoba);
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");
            }
            else
            {
                robNETOsoba.DokladyCislaStav = "Nejsou data";
            }
            // The box type name is copied together with the box identifier and is not checked on
            // its own.
            if (!String.IsNullOrWhiteSpace(robOsoba.Idds))
            {
                robNETOsoba.IddsStav = "OK";
                robNETOsoba.Idds = robOsoba.Idds;
                robNETOsoba.TypNazevDs = robOsoba.TypNazevDs;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");
            }
            else
            {
                robNETOsoba.IddsStav = "Nejsou data";
            }
            // The permanent-address code is turned into a full address object by
            // RuianCtiPrvekAdresniMisto. Depending on jePozadovanOnlinePristup, that may be an
            // online lookup for each call. The cast is safe here because HasValue was checked.
            if (robOsoba.TrvalyPobytKod.HasValue)
            {
                robNETOsoba.TrvalyPobytStav = "OK";
                robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto((int)robOsoba.TrvalyPobytKod, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                // The office-address flag is copied only when a permanent address exists;
                // otherwise robNETOsoba keeps its previous value.
                robNETOsoba.JeAdresaUradu = robOsoba.JeAdresaUradu;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");
            }
            else
            {
                robNETOsoba.TrvalyPobytStav = "Nejsou data";
            }
            // The delivery address is gated by the JeDorucovaciAdresa flag rather than by the
            // data, so the status is "OK" even if the code and all text parts are empty.
            if (robOsoba.JeDorucovaciAdresa)
            {
                // Only the coded part needs a RUIAN lookup. The free text, delivery box and P.O.
                // box are copied unchanged, nulls included.
                if (robOsoba.DorucovaciAdresaKod.HasValue)
                {
                    robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto((int)robOsoba.DorucovaciAdresaKod, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                robNETOsoba.DorucovaciAdresaText = robOsoba.DorucovaciAdresaText;
                robNETOsoba.DorucovaciAdresaDodavaciSchranka = robOsoba.DorucovaciAdresaDodavaciSchranka;
                robNETOsoba.DorucovaciAdresaPostovniPrihradka = robOsoba.DorucovaciAdresaPostovniPrihradka;
                robNETOsoba.DorucovaciAdresaStav = "OK";
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");
            }
            else
            {
                robNETOsoba.DorucovaciAdresaStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.RodnePrijmeni))
            {
                robNETOsoba.RodnePrijmeniStav = "OK";
                robNETOsoba.RodnePrijmeni = robOsoba.RodnePrijmeni;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodnePrijmeni) + ", ");
            }
            else
            {
                robNETOsoba.RodnePrijmeniStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.Pohlavi))
            {
                robNETOsoba.PohlaviStav = "OK";
                robNETOsoba.Pohlavi = robOsoba.Pohlavi;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Pohlavi) + ", ");
            }
            else
            {
                robNETOsoba.PohlaviStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.RodinnyStavPartnerstvi))
            {
                robNETOsoba.RodinnyStavPartnerstviStav = "OK";
                robNETOsoba.RodinnyStavPartnerstvi = robOsoba.RodinnyStavPartnerstvi;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodinnyStavPartnerstvi) + ", ");
            }
            else
            {
                robNETOsoba.RodinnyStavPartnerstviStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.OmezeniSvepravnosti))
            {
                robNETOsoba.OmezeniSvepravnostiStav = "OK";
                robNETOsoba.OmezeniSvepravnosti = robOsoba.OmezeniSvepravnosti;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.OmezeniSvepravnosti) + ", ");
            }
            else
            {
                robNETOsoba.OmezeniSvepravnostiStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.Email))
            {
                robNETOsoba.EmailStav = "OK";
                robNETOsoba.Email = robOsoba.Email;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Email) + ", ");
            }
            else
            {
                robNETOsoba.EmailStav = "Nejsou data";
            }
            if (!String.IsNullOrWhiteSpace(robOsoba.Telefon))
            {
                robNETOsoba.TelefonStav = "OK";
                robNETOsoba.Telefon = robOsoba.Telefon;
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Telefon) + ", ");
            }
            else
            {
                robNETOsoba.TelefonStav = "Nejsou data";
            }
            // Certificates mirror the document handling: the helper fills the list only when the
            // source list is not empty.
            if (robOsoba.RobCertifikatSeznam.Count > 0)
            {
                robNETOsoba.CertifikatyStav = "OK";
                vytvoreniSeznamuCertifikatu(robOsoba, robNETOsoba);
                vytvorenaAutorizace.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Certifikat) + ", ");
            }
            else
            {
                robNETOsoba.CertifikatyStav = "Nejsou data";
            }
            // From here on the values are copied unconditionally, with no status field and no
            // label in the returned list.
            robNETOsoba.Zpusobilost = robOsoba.Zpusobilost;
            robNETOsoba.DatumZmenyTrvalyPobyt = robOsoba.DatumZmenyTrvalyPobyt;
            // The value is assigned first and then tested, so a missing change date becomes
            // DateTime.MinValue instead of null.
            if (!robNETOsoba.DatumZmenyTrvalyPobyt.HasValue)
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue;
            robNETOsoba.DatumAktualizace = robOsoba.DatumAktualizace;
            // A missing update date is likewise replaced by DateTime.MinValue, so readers see a
            // date that is always set.
            if (!robNETOsoba.DatumAktualizace.HasValue)
                robNETOsoba.DatumAktualizace = DateTime.MinValue;
            // Unlike the two dates above, the verification date is copied as is, so a null stays
            // null.
            robNETOsoba.DatumOvereni = robOsoba.DatumOvereni;
            return vytvorenaAutorizace;
        }

    }
}
