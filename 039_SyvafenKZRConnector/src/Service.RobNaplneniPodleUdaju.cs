/*
 * Copies one person record from an ISZR read-by-details response onto a RobNetOsoba entity,
 * pairing each attribute with a state string. Every attribute follows one pattern:
 * Common.VypocteniStavuISZRRob derives a state from the authorization token and the element's own
 * status, the value is copied only when that state equals "OK", and the element's change time then
 * raises a running maximum. Places of birth and death can be resolved through RnObec/RnMOP
 * lookups, and addresses through RuianCtiPrvekAdresniMisto. Finally the maximum becomes the update
 * date, the response time becomes the verification date, and a builder of localized item names is
 * returned.
 */
using Syvafen.IDM;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using TypDorucovaciAdresyType = Syvafen.KZR.ISZR.RobCtiPodleUdaju.TypDorucovaciAdresyType;
using System;
using System.Linq;
using System.Text;

namespace Syvafen.KZR.Connector
{
    partial class Service
    {

        #region naplnění atributů a ověření stavů a omezení u RobNetOsoba

        /// <summary>
        /// Naplnění atributů entity RobNetOsoba
        /// U každého z atributu ověřeno i omezeno
        /// </summary>
        /// <param name="response">ISZR odpověď</param>
        /// <param name="robNETOsoba">INSIS entita</param>
        /// <param name="osobaResponse">ISZR prvek osoba</param>
        /// <returns>seznam položek za které nemá oprávnění</returns>
        private static StringBuilder naplneniAtributuRobNetOsobaPodleUdaju(RobCtiPodleUdajuResponseType response, RobNetOsoba robNETOsoba, RobCtiPodleUdajuDataResponseTypeOsoba osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken, bool jePouzitiLURuian)
        {
            // Seznam položek za které nemá oprávnění
            StringBuilder nedostatecnaOpravneniDotazeno = new StringBuilder();

            // Running maximum of the change times of attributes whose state is "OK". Starting at
            // DateTime.MinValue means the first specified change time always replaces it; if no
            // such attribute carries one, it stays MinValue and is written to DatumAktualizace at
            // the end.
            DateTime zmenaCasMax = DateTime.MinValue;

            // AIFO
            if (osobaResponse.Aifo != null)
            {
                // A present element passes its own stav, its stavSpecified flag and true as the
                // last argument. The else branch calls the same helper with stavSpecified false,
                // StavType.Nedostupny and false, so a missing element still gets its state from
                // the token and permission rather than from a fixed text.
                robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Aifo.stavSpecified, osobaResponse.Aifo.stav, enOpravneniROB.Aifo, true);
                // States are compared as exact strings. When the state is anything other than
                // "OK", the Aifo field is not touched and keeps whatever value the entity held
                // before this call.
                if (robNETOsoba.AifoStav == "OK")
                {
                    // CompareTo is negative when the running maximum is earlier than this
                    // element's change time. With the maximum at MinValue and Aifo changed at time
                    // T, the maximum becomes T; a later Jmeno time T2 > T replaces it again, while
                    // an earlier one does not. An element without zmenaCasSpecified never affects
                    // the maximum.
                    if (osobaResponse.Aifo.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.Aifo.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.Aifo.zmenaCas;
                    // Pouze je-li povoleno
                    robNETOsoba.Aifo = Syvafen.KZR.ISZR.ZpracovaniCommon.DejAifo(response.MapaAifo, osobaResponse.Aifo.Value);
                }
            }
            else
                robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.Aifo, false);
            // The Czech item name plus ", " is appended for every attribute whose state string
            // differs from "Není oprávnění", a null state included. Each later attribute repeats
            // this step in the same order, so the builder's text, when not empty, ends with ", ".
            if (!String.Equals(robNETOsoba.AifoStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");

            // JMeno
            if (osobaResponse.Jmeno != null)
            {
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Jmeno.stavSpecified, osobaResponse.Jmeno.stav, enOpravneniROB.Jmeno, true);
                if (robNETOsoba.JmenoStav == "OK")
                {
                    if (osobaResponse.Jmeno.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.Jmeno.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.Jmeno.zmenaCas;
                    // The name is copied as delivered, with no trimming or reformatting.
                    robNETOsoba.Jmeno = osobaResponse.Jmeno.Value;
                }
            }
            else
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.Jmeno, false);
            if (!String.Equals(robNETOsoba.JmenoStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");

            // Příjmení
            if (osobaResponse.Prijmeni != null)
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Prijmeni.stavSpecified, osobaResponse.Prijmeni.stav, enOpravneniROB.Prijmeni, true);
                if (robNETOsoba.PrijmeniStav == "OK")
                {
                    if (osobaResponse.Prijmeni.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.Prijmeni.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.Prijmeni.zmenaCas;
                    robNETOsoba.Prijmeni = osobaResponse.Prijmeni.Value;
                }
            }
            else
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.Prijmeni, false);
            if (!String.Equals(robNETOsoba.PrijmeniStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");

            // Datum narození
            if (osobaResponse.DatumNarozeni != null)
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumNarozeni.stavSpecified, osobaResponse.DatumNarozeni.stav, enOpravneniROB.DatumNarozeni, true);
                if (robNETOsoba.NarozeniDatumStav == "OK")
                {
                    if (osobaResponse.DatumNarozeni.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.DatumNarozeni.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.DatumNarozeni.zmenaCas;
                    robNETOsoba.NarozeniDatum = osobaResponse.DatumNarozeni.Value;
                }
            }
            else
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.DatumNarozeni, false);
            if (!String.Equals(robNETOsoba.NarozeniDatumStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");

            // Místo narození
            if (osobaResponse.MistoNarozeni != null)
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoNarozeni.stavSpecified, osobaResponse.MistoNarozeni.stav, enOpravneniROB.MistoNarozeni, true);
                if (robNETOsoba.NarozeniMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoNarozeni.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.MistoNarozeni.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.MistoNarozeni.zmenaCas;

                    // GetType() == typeof matches the exact runtime type only, so a subclass of
                    // MistoCrType would fall through both branches. Item is dereferenced without a
                    // null check, so an "OK" place must carry an Item. When RÚIAN lookup is off,
                    // or the looked-up name is null, the check below stores the place code's
                    // ToString() as the text, but only if NarozeniMistoText is still null.
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoCrType))
                    {
                        // Nastavení atributu z RUIAN
                        if (jePouzitiLURuian)
                        {
                            // The obec flag counts only when it is both specified and true. A
                            // missing flag sends the code to the RnMOP branch, which treats the
                            // code as a city part or district.
                            if ((osobaResponse.MistoNarozeni.Item as MistoCrType).obecSpecified && (osobaResponse.MistoNarozeni.Item as MistoCrType).obec)
                            {
                                // Pokud jsou obci nastavíme jako místo narození název obce a jako okres narození, její okres
                                RnObec rnObec = new RnObec((osobaResponse.MistoNarozeni.Item as MistoCrType).Value);
                                // The RnObec built from the code supplies the municipality name as
                                // the place and its district's name as NarozeniOkresText.
                                robNETOsoba.NarozeniMistoText = rnObec.Nazev;
                                robNETOsoba.NarozeniOkresText = rnObec.RnOkres.Nazev;
                            }
                            else
                            {
                                // Pokud nejsou obci jsou to městská část či obvod a jejich nadřízená obec neměmě nalezneme a použijeme jako místo narození název této městské části a jako okres naření, okres jejich nadřízené obce
                                RnMOP rnMop = new RnMOP((osobaResponse.MistoNarozeni.Item as MistoCrType).Value);
                                robNETOsoba.NarozeniMistoText = rnMop.Nazev;
                                // For a city part or district, the place is its own name, while
                                // the district text comes two steps up: first its parent
                                // municipality, then that municipality's district.
                                robNETOsoba.NarozeniOkresText = rnMop.RnObec.RnOkres.Nazev;
                            }
                        }

                        // Je-li LU Ruian nezapnuto, tak osoba nemá nadefinováno, tak je nastaven předávaný atribut
                        if (robNETOsoba.NarozeniMistoText == null)
                            robNETOsoba.NarozeniMistoText = (osobaResponse.MistoNarozeni.Item as MistoCrType).Value.ToString();
                    }

                    // Našlo se místo narození ve světě (číselník v ISZR)
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoSvetType))
                    {
                        // For a place abroad, only the place text and the country are set;
                        // NarozeniOkresText keeps its earlier value, and Stat is stored through
                        // ToString().
                        robNETOsoba.NarozeniMistoText = (osobaResponse.MistoNarozeni.Item as MistoSvetType).MistoSvet;
                        robNETOsoba.NarozeniStatText = (osobaResponse.MistoNarozeni.Item as MistoSvetType).Stat.ToString();
                    }
                }
            }
            else
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.MistoNarozeni, false);
            if (!String.Equals(robNETOsoba.NarozeniMistoTextStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");

            // Datum Úmrtí
            if (osobaResponse.DatumUmrti != null)
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumUmrti.stavSpecified, osobaResponse.DatumUmrti.stav, enOpravneniROB.DatumUmrti, true);
                if (robNETOsoba.UmrtiDatumStav == "OK")
                {
                    if (osobaResponse.DatumUmrti.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.DatumUmrti.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.DatumUmrti.zmenaCas;
                    robNETOsoba.UmrtiDatum = osobaResponse.DatumUmrti.Value;
                }
            }
            else
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.DatumUmrti, false);
            if (!String.Equals(robNETOsoba.UmrtiDatumStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");

            // Místo úmrtí
            if (osobaResponse.MistoUmrti != null)
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoUmrti.stavSpecified, osobaResponse.MistoUmrti.stav, enOpravneniROB.MistoUmrti, true);
                if (robNETOsoba.UmrtiMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoUmrti.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.MistoUmrti.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.MistoUmrti.zmenaCas;

                    // Resolution works as for the place of birth but writes the Umrti fields. With
                    // RÚIAN off, or a null looked-up name, the code's ToString() is stored if
                    // UmrtiMistoText is still null.
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoCrType))
                    {
                        // Nastavení atributu z RUIAN
                        if (jePouzitiLURuian)
                        {
                            if ((osobaResponse.MistoUmrti.Item as MistoCrType).obecSpecified && (osobaResponse.MistoUmrti.Item as MistoCrType).obec)
                            {
                                // Pokud jsou obci nastavíme jako místo narození název obce a jako okres narození, její okres
                                RnObec rnObec = new RnObec((osobaResponse.MistoUmrti.Item as MistoCrType).Value);
                                robNETOsoba.UmrtiMistoText = rnObec.Nazev;
                                robNETOsoba.UmrtiOkresText = rnObec.RnOkres.Nazev;
                            }
                            else
                            {
                                // Pokud nejsou obci jsou to městská část či obvod a jejich nadřízená obec neměmě nalezneme a použijeme jako místo narození název této městské části a jako okres naření, okres jejich nadřízené obce
                                RnMOP rnMop = new RnMOP((osobaResponse.MistoUmrti.Item as MistoCrType).Value);
                                robNETOsoba.UmrtiMistoText = rnMop.Nazev;
                                robNETOsoba.UmrtiOkresText = rnMop.RnObec.RnOkres.Nazev;
                            }
                        }

                        // Je-li LU Ruian nezapnuto, tak je nastaven předávaný atribut
                        if (robNETOsoba.UmrtiMistoText == null)
                            robNETOsoba.UmrtiMistoText = (osobaResponse.MistoUmrti.Item as MistoCrType).Value.ToString();
                    }

                    // Našlo se místo Úmrtí ve světě (číselník v ISZR)
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoSvetType))
                    {
                        robNETOsoba.UmrtiMistoText = (osobaResponse.MistoUmrti.Item as MistoSvetType).MistoSvet;
                        // A death abroad sets only the place text and the country; UmrtiOkresText
                        // keeps its earlier value.
                        robNETOsoba.UmrtiStatText = (osobaResponse.MistoUmrti.Item as MistoSvetType).Stat.ToString();
                    }
                }
            }
            else
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.MistoUmrti, false);
            if (!String.Equals(robNETOsoba.UmrtiMistoTextStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");

            // Datum právní moci úmrtí
            if (osobaResponse.DatumPravniMociUmrti != null)
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumPravniMociUmrti.stavSpecified, osobaResponse.DatumPravniMociUmrti.stav, enOpravneniROB.DatumPravniMociUmrti, true);
                if (robNETOsoba.UmrtiDatumPmRozhodnutiStav == "OK")
                {
                    if (osobaResponse.DatumPravniMociUmrti.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.DatumPravniMociUmrti.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.DatumPravniMociUmrti.zmenaCas;
                    // The legal-force date of the death decision is copied whenever its own state
                    // is OK, independently of the death date's state.
                    robNETOsoba.UmrtiDatumPmRozhodnuti = osobaResponse.DatumPravniMociUmrti.Value;
                }
            }
            else
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.DatumPravniMociUmrti, false);
            if (!String.Equals(robNETOsoba.UmrtiDatumPmRozhodnutiStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");

            // Státní občanství
            if (osobaResponse.Obcanstvi != null)
            {
                // Each citizenship element carries its own state, and StatniObcanstviStav is
                // overwritten on every pass. After the loop it therefore holds only the last
                // element's state, even if earlier elements were OK.
                foreach (ObcanstviStavType statniObcanstviISZR in osobaResponse.Obcanstvi)
                {
                    robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, statniObcanstviISZR.stavSpecified, statniObcanstviISZR.stav, enOpravneniROB.Obcanstvi, true);
                    if (robNETOsoba.StatniObcanstviStav == "OK")
                    {
                        if (statniObcanstviISZR.zmenaCasSpecified && zmenaCasMax.CompareTo(statniObcanstviISZR.zmenaCas) < 0)
                            zmenaCasMax = statniObcanstviISZR.zmenaCas;
                        // OK values are joined with a bare comma: two OK citizenships A then B
                        // give "A,B", and elements whose state isn't OK are skipped. If the entity
                        // already held a value before the call, the new values are appended to it.
                        if (robNETOsoba.StatniObcanstvi == null)
                            robNETOsoba.StatniObcanstvi = statniObcanstviISZR.Value.ToString();
                        else
                            robNETOsoba.StatniObcanstvi = robNETOsoba.StatniObcanstvi + "," + statniObcanstviISZR.Value.ToString();
                    }
                }
            }
            else
                robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.Obcanstvi, false);
            // An empty citizenship collection runs no iteration, so StatniObcanstviStav stays as
            // the entity held it. A null state then differs from "Není oprávnění", and the name is
            // appended.
            if (!String.Equals(robNETOsoba.StatniObcanstviStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");

            // Doklady
            if (osobaResponse.Doklady != null)
            {
                // The running maximum is passed by ref so the document list's change times can
                // raise it. In this method, DokladyCislaStav, which is checked below, is assigned
                // only in the else branch.
                vytvoreniSeznamuDokladu(autorizacniToken, osobaResponse.Doklady, robNETOsoba, ref zmenaCasMax);
            }
            else
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.Doklad, false);
            if (!String.Equals(robNETOsoba.DokladyCislaStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");

            // DatovaSchranka
            if (osobaResponse.DatovaSchranka != null)
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatovaSchranka.stavSpecified, osobaResponse.DatovaSchranka.stav, enOpravneniROB.DatovaSchrankaROB, true);
                if (robNETOsoba.IddsStav == "OK")
                {
                    if (osobaResponse.DatovaSchranka.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.DatovaSchranka.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.DatovaSchranka.zmenaCas;
                    robNETOsoba.Idds = osobaResponse.DatovaSchranka.Value;
                }
            }
            else
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.DatovaSchrankaROB, false);
            if (!String.Equals(robNETOsoba.IddsStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");

            // Trvalý pobyt
            if (osobaResponse.AdresaPobytu != null)
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.AdresaPobytu.stavSpecified, osobaResponse.AdresaPobytu.stav, enOpravneniROB.AdresaPobytu, true);
                if (robNETOsoba.TrvalyPobytStav == "OK")
                {
                    // Besides feeding the maximum, this attribute alone records its own change
                    // time. DatumZmenyTrvalyPobyt is left untouched when the time is not specified
                    // and is defaulted at the end.
                    if (osobaResponse.AdresaPobytu.zmenaCasSpecified)
                    {
                        if (zmenaCasMax.CompareTo(osobaResponse.AdresaPobytu.zmenaCas) < 0)
                            zmenaCasMax = osobaResponse.AdresaPobytu.zmenaCas;
                        robNETOsoba.DatumZmenyTrvalyPobyt = osobaResponse.AdresaPobytu.zmenaCas;
                    }
                    // The address code from ISZR is resolved into an address object through
                    // RuianCtiPrvekAdresniMisto, which also receives the online-access flag and
                    // the login token. JeAdresaUradu is copied from the same element.
                    robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto(osobaResponse.AdresaPobytu.Value, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    robNETOsoba.JeAdresaUradu = osobaResponse.AdresaPobytu.adresaUradu;
                }
            }
            else
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.AdresaPobytu, false);
            if (!String.Equals(robNETOsoba.TrvalyPobytStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");

            // Dorucovaci adresa
            if (osobaResponse.DorucovaciAdresa != null)
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DorucovaciAdresa.stavSpecified, osobaResponse.DorucovaciAdresa.stav, enOpravneniROB.DorucovaciAdresa, true);
                if (robNETOsoba.DorucovaciAdresaStav == "OK")
                {
                    if (osobaResponse.DorucovaciAdresa.zmenaCasSpecified && zmenaCasMax.CompareTo(osobaResponse.DorucovaciAdresa.zmenaCas) < 0)
                        zmenaCasMax = osobaResponse.DorucovaciAdresa.zmenaCas;

                    // Centrální registr
                    if (osobaResponse.DorucovaciAdresa.AdresaCrSpecified)
                        robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto(osobaResponse.DorucovaciAdresa.AdresaCr, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);

                    // AdresaCr and AdresaOstatni are handled independently, so one response can
                    // fill both DorucovaciAdresaObj and one of the text fields below.
                    if (osobaResponse.DorucovaciAdresa.AdresaOstatni != null)
                    {
                        if (osobaResponse.DorucovaciAdresa.typAdresySpecified)
                        {
                            // typAdresy decides which field receives AdresaOstatni; a value
                            // outside the four listed cases leaves all of these fields unchanged.
                            switch (osobaResponse.DorucovaciAdresa.typAdresy)
                            {
                                case TypDorucovaciAdresyType.ostatni: // 2
                                    robNETOsoba.DorucovaciAdresaDodavaciSchranka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;

                                case TypDorucovaciAdresyType.textova: // 3
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;

                                case TypDorucovaciAdresyType.postovniPrihradka: // 4
                                    robNETOsoba.DorucovaciAdresaPostovniPrihradka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;

                                // A foreign address goes into DorucovaciAdresaText, the same field
                                // as the textual type, so the two cannot be told apart afterwards.
                                case TypDorucovaciAdresyType.zahranicni: // 1
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                            }
                        }
                        else
                            robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni; // ex bez info se automaticky vyplnovalo AdresaOstatni takze to neni chyba a je tzv. zpetne kompatibilni
                    }
                }
            }
            else
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Nedostupny, enOpravneniROB.DorucovaciAdresa, false);
            if (!String.Equals(robNETOsoba.DorucovaciAdresaStav, "Není oprávnění"))
                nedostatecnaOpravneniDotazeno.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");

            // The maximum is stored even if it is still MinValue. If the residence branch did not
            // set DatumZmenyTrvalyPobyt and the entity held no value for it, the next step sets it
            // to MinValue, so both dates end up non-null.
            robNETOsoba.DatumAktualizace = zmenaCasMax;
            // Nemuzou byt aktualizace a zmenaTrvalehoPobytu na opacnych stranach, tj. zmena TP na 01.01.0001 a aktualizace na jine datum a naopak, takze muze byt jen jedno null v obou
            if (!robNETOsoba.DatumZmenyTrvalyPobyt.HasValue)
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue;
            if (!robNETOsoba.DatumAktualizace.HasValue)
                robNETOsoba.DatumAktualizace = DateTime.MinValue;
            // The verification date is the response time from OdpovedInfo and is set regardless of
            // the attribute states; response.OdpovedInfo must not be null here.
            robNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

            // The builder is returned as is, including the trailing ", " when any name was
            // appended.
            return nedostatecnaOpravneniDotazeno;
        }

        #endregion naplnění atributů a ověření stavů a omezení u RobNetOsoba
    }
}
