using System;
using System.Linq;
using System.ServiceModel;
using System.Text;
using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR.RobCtiAifo2;
using StavType = Syvafen.IDM.ISZR.StavType;
using Syvafen.KZR.DAL;
using Syvafen.KZR.DAL.Business;
using Syvafen.KZR.DAL.ISZR;

namespace Syvafen.KZR.Connector
{
    internal partial class Service
    {
        /// <summary>
        /// Naplnění atributů objektu RobNetOsoba konkrétními daty ze selekce RobCtiAifo2
        /// </summary>
        private static StringBuilder naplneniAtributuRobNetOsobaCtiAifo2(System.Guid aifo, RobNetOsoba robNETOsoba, RobCtiAifoDataResponseType osobaResponse, DateTime casOdpovedi, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup,
            PrihlasovaciToken prihlasovaciToken, bool jePouzitiLURuian)
        {
            // Holds the greatest change time of the attributes that are OK and carry one. It
            // starts at DateTime.MinValue so that any specified time replaces it. If no attribute
            // carries a change time it stays MinValue and becomes DatumAktualizace unchanged.
            // Example: change times of 2010 on the name and 2015 on the address leave 2015 here.
            DateTime casNejstarsihoZaznamu = DateTime.MinValue;
            // Collects the display name of every attribute whose status is anything other than
            // "Není oprávnění". Each name is followed by ", ", so the returned text always ends
            // with that separator when it is not empty, for example "A, B, ".
            StringBuilder zapisNeuspechuAtributuDoAuditu = new StringBuilder();

            // The identifier never comes from the response. Its status is computed as not
            // specified with StatType.Error, and the value is copied only when that status is
            // "OK".
            robNETOsoba.AifoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Aifo, true);
            if (robNETOsoba.AifoStav == "OK")
                robNETOsoba.Aifo = aifo;

            // This is the same audit rule that every attribute below follows: only a "Není
            // oprávnění" status keeps the name out of the audit list. "OK" and error statuses are
            // both recorded.
            if (robNETOsoba.AifoStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) + ", ");

            #region Jmeno

            // Each attribute block below follows the same order. First the status is set, then the
            // change time is taken into account, then the value is copied, and the audit list is
            // checked last. Values and change times are taken only when the status is exactly
            // "OK".
            if (osobaResponse.Jmeno != null)
            {
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Jmeno.stavSpecified, osobaResponse.Jmeno.stav, enOpravneniROB.Jmeno, true);
                if (robNETOsoba.JmenoStav == "OK")
                {
                    if (osobaResponse.Jmeno.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.Jmeno.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.Jmeno.zmenaCas;

                    robNETOsoba.Jmeno = osobaResponse.Jmeno.Value;
                }
            }
            else
            {
                // A missing part of the response gets a status computed as not specified with
                // StavType.Error. The last argument is false here, unlike the true passed for a
                // present part. The audit check below still runs on this status.
                robNETOsoba.JmenoStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Jmeno, false);
            }
            if (robNETOsoba.JmenoStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Jmeno) + ", ");

            #endregion

            #region Prijmeni

            if (osobaResponse.Prijmeni != null)
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Prijmeni.stavSpecified, osobaResponse.Prijmeni.stav, enOpravneniROB.Prijmeni, true);
                if (robNETOsoba.PrijmeniStav == "OK")
                {
                    if (osobaResponse.Prijmeni.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.Prijmeni.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.Prijmeni.zmenaCas;

                    robNETOsoba.Prijmeni = osobaResponse.Prijmeni.Value;
                }
            } 
            else
            {
                robNETOsoba.PrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Prijmeni, false);
            }
            if (robNETOsoba.PrijmeniStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Prijmeni) + ", ");

            #endregion

            #region Narozeni DATUM

            if (osobaResponse.DatumNarozeni != null)
            {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumNarozeni.stavSpecified, osobaResponse.DatumNarozeni.stav, enOpravneniROB.DatumNarozeni, true);
                if (robNETOsoba.NarozeniDatumStav == "OK")
                {
                    if (osobaResponse.DatumNarozeni.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.DatumNarozeni.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.DatumNarozeni.zmenaCas;

                    robNETOsoba.NarozeniDatum = osobaResponse.DatumNarozeni.Value;
                }
            }
            else {
                robNETOsoba.NarozeniDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.DatumNarozeni, false);
            }

            if (robNETOsoba.NarozeniDatumStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumNarozeni) + ", ");

            #endregion

            #region NarozeniMisto

            if (osobaResponse.MistoNarozeni != null)
            {
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoNarozeni.stavSpecified, osobaResponse.MistoNarozeni.stav, enOpravneniROB.MistoNarozeni, true);
                if (robNETOsoba.NarozeniMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoNarozeni.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.MistoNarozeni.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.MistoNarozeni.zmenaCas;

                    // The place is either a domestic code (MistoCrType) or a foreign place
                    // (MistoSvetType). The two ifs are separate tests, not an if/else, so an item
                    // of any other type leaves the place fields untouched.
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoCrType))
                    {
                        #region MistoNarozeni

                        // The code is resolved to a name only when jePouzitiLURuian is set.
                        // Without that flag the fallback below stores the raw code as text and
                        // leaves the district empty.
                        if (jePouzitiLURuian)
                        {
                            // A code flagged as a municipality (obecSpecified and obec both true)
                            // is read as a municipality. Any other code is read as a town part
                            // (RnMOP), whose district is reached through its municipality.
                            if (((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoNarozeni.Item)).obecSpecified == true && ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoNarozeni.Item)).obec == true)
                            {
                                RnObec rnObec = new RnObec(((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoNarozeni.Item)).Value);
                                robNETOsoba.NarozeniMistoText = rnObec.Nazev;
                                robNETOsoba.NarozeniOkresText = rnObec.RnOkres.Nazev;
                            }
                            else
                            {
                                RnMOP rnMOP = new RnMOP(((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoNarozeni.Item)).Value);
                                robNETOsoba.NarozeniMistoText = rnMOP.Nazev;
                                robNETOsoba.NarozeniOkresText = rnMOP.RnObec.RnOkres.Nazev;
                            }
                        }
                        // Fallback for when the lookup did not run or returned no name. The
                        // numeric code is stored as its string form so that the place text is
                        // never left null for a domestic place.
                        if (robNETOsoba.NarozeniMistoText == null)
                            robNETOsoba.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoNarozeni.Item)).Value.ToString();
                        #endregion
                    }
                    // For a foreign place, the place text is the free text from the response and
                    // the country is the enum name of Stat. No district is set.
                    if (osobaResponse.MistoNarozeni.Item.GetType() == typeof(MistoSvetType))
                    {
                        #region NarozeniStat

                        robNETOsoba.NarozeniMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)(osobaResponse.MistoNarozeni.Item)).MistoSvet;
                        robNETOsoba.NarozeniStatText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)(osobaResponse.MistoNarozeni.Item)).Stat.ToString();
                        #endregion
                    }
                }
            }
            else{
                robNETOsoba.NarozeniMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.MistoNarozeni, false);
            }
            if (robNETOsoba.NarozeniMistoTextStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoNarozeni) + ", ");

            #endregion

            #region UmrtiDatum

            if (osobaResponse.DatumUmrti != null)
            {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumUmrti.stavSpecified, osobaResponse.DatumUmrti.stav, enOpravneniROB.DatumUmrti, true);
                if (robNETOsoba.UmrtiDatumStav == "OK")
                {
                    if (osobaResponse.DatumUmrti.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.DatumUmrti.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.DatumUmrti.zmenaCas;

                    robNETOsoba.UmrtiDatum = osobaResponse.DatumUmrti.Value;
                }
            }
            else {
                robNETOsoba.UmrtiDatumStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.DatumUmrti, false);
            }

            if (robNETOsoba.UmrtiDatumStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumUmrti) + ", ");

            #endregion

            #region UmrtiMisto
            if (osobaResponse.MistoUmrti != null)
            {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.MistoUmrti.stavSpecified, osobaResponse.MistoUmrti.stav, enOpravneniROB.MistoUmrti, true);
                if (robNETOsoba.UmrtiMistoTextStav == "OK")
                {
                    if (osobaResponse.MistoUmrti.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.MistoUmrti.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.MistoUmrti.zmenaCas;

                    // Resolution of the death place mirrors the birth place: municipality or town
                    // part when jePouzitiLURuian is set, otherwise the raw code as text.
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoCrType))
                    {
                        if (jePouzitiLURuian)
                        {
                            if (((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoUmrti.Item)).obecSpecified == true && ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoUmrti.Item)).obec == true)
                            {
                                RnObec rnObec = new RnObec(((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoUmrti.Item)).Value);
                                robNETOsoba.UmrtiMistoText = rnObec.Nazev;
                                robNETOsoba.UmrtiOkresText = rnObec.RnOkres.Nazev;
                            }
                            else
                            {
                                RnMOP rnMOP = new RnMOP(((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoUmrti.Item)).Value);
                                robNETOsoba.UmrtiMistoText = rnMOP.Nazev;
                                robNETOsoba.UmrtiOkresText = rnMOP.RnObec.RnOkres.Nazev;
                            }
                        }
                        // The raw code is used as text when no name was resolved.
                        if (robNETOsoba.UmrtiMistoText == null)
                            robNETOsoba.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)(osobaResponse.MistoUmrti.Item)).Value.ToString();
                    }
                    if (osobaResponse.MistoUmrti.Item.GetType() == typeof(MistoSvetType))
                    {
                        robNETOsoba.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)(osobaResponse.MistoUmrti.Item)).MistoSvet;
                        robNETOsoba.UmrtiStatText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)(osobaResponse.MistoUmrti.Item)).Stat.ToString();
                    }
                }
            }
            else {
                robNETOsoba.UmrtiMistoTextStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.MistoUmrti, false);
            }

            if (robNETOsoba.UmrtiMistoTextStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.MistoUmrti) + ", ");

            #endregion

            #region UmrtiDatumPravniMoci

            if (osobaResponse.DatumPravniMociUmrti != null)
            {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatumPravniMociUmrti.stavSpecified, osobaResponse.DatumPravniMociUmrti.stav, enOpravneniROB.DatumPravniMociUmrti, true);
                if (robNETOsoba.UmrtiDatumPmRozhodnutiStav == "OK")
                {
                    if (osobaResponse.DatumPravniMociUmrti.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.DatumPravniMociUmrti.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.DatumPravniMociUmrti.zmenaCas;

                    robNETOsoba.UmrtiDatumPmRozhodnuti = osobaResponse.DatumPravniMociUmrti.Value;
                }
            }
            else {
                robNETOsoba.UmrtiDatumPmRozhodnutiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.DatumPravniMociUmrti, false);
            }

            if (robNETOsoba.UmrtiDatumPmRozhodnutiStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatumPravniMociUmrti) + ", ");

            #endregion

            #region ObcanstviStat

            if (osobaResponse.Obcanstvi != null)
            {
                // Every citizenship entry overwrites StatniObcanstviStav, so the status left after
                // the loop is the one from the last entry. The audit check therefore reads the
                // last entry's status. The change time is maximised across all entries.
                foreach (ObcanstviStavType obc in osobaResponse.Obcanstvi)
                {

                    robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, obc.stavSpecified, obc.stav, enOpravneniROB.Obcanstvi, true);
                    if (robNETOsoba.StatniObcanstviStav == "OK")
                    {
                        if (obc.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(obc.zmenaCas) < 0)
                            casNejstarsihoZaznamu = obc.zmenaCas;

                        // Values of OK entries are joined by commas in response order. Example: OK
                        // entries A and B give "A,B". An entry that is not OK is skipped without
                        // affecting the others.
                        if (robNETOsoba.StatniObcanstvi == null)
                        {
                            robNETOsoba.StatniObcanstvi = obc.Value.ToString();
                        }
                        else
                        {
                            robNETOsoba.StatniObcanstvi += "," + obc.Value.ToString();
                        }

                    }
                }
            }
            else {
                robNETOsoba.StatniObcanstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Obcanstvi, false);
            }
            if (robNETOsoba.StatniObcanstviStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Obcanstvi) + ", ");

            #endregion

            #region DokladyCisla

            // This branch does not assign DokladyCislaStav itself. The audit check below reads
            // whatever value the property holds after vytvoreniSeznamuDokladu returns. The shared
            // change time is passed by ref so that document times can raise it.
            if (osobaResponse.Doklady != null)
            {
                vytvoreniSeznamuDokladu(autorizacniToken, osobaResponse.Doklady, robNETOsoba, ref casNejstarsihoZaznamu);
            }
            else {
                robNETOsoba.DokladyCislaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Doklad, false);
            }
            if (robNETOsoba.DokladyCislaStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Doklad) + ", ");

            #endregion

            #region Idds

            if (osobaResponse.DatovaSchranka != null)
            {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DatovaSchranka.stavSpecified, osobaResponse.DatovaSchranka.stav, enOpravneniROB.DatovaSchrankaROB, true);
                if (robNETOsoba.IddsStav == "OK")
                {
                    if (osobaResponse.DatovaSchranka.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.DatovaSchranka.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.DatovaSchranka.zmenaCas;

                    robNETOsoba.Idds = osobaResponse.DatovaSchranka.Value;
                }
            }
            else {
                robNETOsoba.IddsStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.DatovaSchrankaROB, false);
            }

            if (robNETOsoba.IddsStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB) + ", ");

            #endregion

            #region TrvalyPobyt

            if (osobaResponse.AdresaPobytu != null)
            {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.AdresaPobytu.stavSpecified, osobaResponse.AdresaPobytu.stav, enOpravneniROB.AdresaPobytu, true);
                if (robNETOsoba.TrvalyPobytStav == "OK")
                {
                    // The permanent address change time is kept both in the overall maximum and
                    // separately in DatumZmenyTrvalyPobyt. It is set only when specified;
                    // otherwise the default at the end applies.
                    if (osobaResponse.AdresaPobytu.zmenaCasSpecified)
                    {
                        if (casNejstarsihoZaznamu.CompareTo(osobaResponse.AdresaPobytu.zmenaCas) < 0)
                            casNejstarsihoZaznamu = osobaResponse.AdresaPobytu.zmenaCas;

                        robNETOsoba.DatumZmenyTrvalyPobyt = osobaResponse.AdresaPobytu.zmenaCas;
                    }

                    // The address value is handed to RuianCtiPrvekAdresniMisto along with the
                    // tokens and the online flag. JeAdresaUradu is copied from the response as
                    // given.
                    robNETOsoba.TrvalyPobytObj = RuianCtiPrvekAdresniMisto(osobaResponse.AdresaPobytu.Value, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    robNETOsoba.JeAdresaUradu = osobaResponse.AdresaPobytu.adresaUradu;
                }
            }
            else {
                robNETOsoba.TrvalyPobytStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.AdresaPobytu, false);
            }
            if (robNETOsoba.TrvalyPobytStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu) + ", ");


            #endregion

            #region DorucovaciAdresa

            if (osobaResponse.DorucovaciAdresa != null)
            {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.DorucovaciAdresa.stavSpecified, osobaResponse.DorucovaciAdresa.stav, enOpravneniROB.DorucovaciAdresa, true);
                if (robNETOsoba.DorucovaciAdresaStav == "OK")
                {
                    if (osobaResponse.DorucovaciAdresa.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.DorucovaciAdresa.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.DorucovaciAdresa.zmenaCas;

                    // A domestic address and the other-address text are tested independently, so
                    // both can be filled from one response.
                    if (osobaResponse.DorucovaciAdresa.AdresaCrSpecified)
                    {
                        robNETOsoba.DorucovaciAdresaObj = RuianCtiPrvekAdresniMisto(osobaResponse.DorucovaciAdresa.AdresaCr, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                    }
                    if (osobaResponse.DorucovaciAdresa.AdresaOstatni != null)
                    {
                        // The address type decides the target field. A mailbox and a post office
                        // box go to their own fields, while a post office number, an address book
                        // entry, or an unspecified type go to DorucovaciAdresaText. A specified
                        // type not listed in the switch stores nothing.
                        if (osobaResponse.DorucovaciAdresa.typAdresySpecified)
                        {
                            switch (osobaResponse.DorucovaciAdresa.typAdresy)
                            {
                                case TypDorucovaciAdresyType.schrana:
                                    robNETOsoba.DorucovaciAdresaDodavaciSchranka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.cisloPostovnihoUradu:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.postovniPrihradka:
                                    robNETOsoba.DorucovaciAdresaPostovniPrihradka = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                                case TypDorucovaciAdresyType.adresar:
                                    robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                                    break;
                            }
                        }
                        else {
                            robNETOsoba.DorucovaciAdresaText = osobaResponse.DorucovaciAdresa.AdresaOstatni;
                        }
                    }
                }
            }
            else {
                robNETOsoba.DorucovaciAdresaStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.DorucovaciAdresa, false);
            }

            if (robNETOsoba.DorucovaciAdresaStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa) + ", ");

            #endregion

            #region RodnePrijmeni

            if (osobaResponse.RodnePrijmeni != null)
            {
                robNETOsoba.RodnePrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.RodnePrijmeni.stavSpecified, osobaResponse.RodnePrijmeni.stav, enOpravneniROB.RodnePrijmeni, true);
                if (robNETOsoba.RodnePrijmeniStav == "OK")
                {
                    if (osobaResponse.RodnePrijmeni.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.RodnePrijmeni.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.RodnePrijmeni.zmenaCas;

                    robNETOsoba.RodnePrijmeni = osobaResponse.RodnePrijmeni.Value;
                }
            }
            else {
                robNETOsoba.RodnePrijmeniStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.RodnePrijmeni, false);
            }

            if (robNETOsoba.RodnePrijmeniStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodnePrijmeni) + ", ");

            #endregion

            #region Pohlavi

            if (osobaResponse.Pohlavi != null)
            {
                robNETOsoba.PohlaviStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Pohlavi.stavSpecified, osobaResponse.Pohlavi.stav, enOpravneniROB.Pohlavi, true);
                if (robNETOsoba.PohlaviStav == "OK")
                {
                    if (osobaResponse.Pohlavi.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.Pohlavi.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.Pohlavi.zmenaCas;

                    robNETOsoba.Pohlavi = osobaResponse.Pohlavi.Value.ToString();
                }
            }
            else {
                robNETOsoba.PohlaviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Pohlavi, false);
            }
            if (robNETOsoba.PohlaviStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Pohlavi) + ", ");

            #endregion

            #region RodinnyStavPartnerstvi

            if (osobaResponse.RodinnyStavPartnerstvi != null)
            {
                robNETOsoba.RodinnyStavPartnerstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.RodinnyStavPartnerstvi.stavSpecified, osobaResponse.RodinnyStavPartnerstvi.stav, enOpravneniROB.RodinnyStavPartnerstvi, true);
                if (robNETOsoba.RodinnyStavPartnerstviStav == "OK")
                {
                    if (osobaResponse.RodinnyStavPartnerstvi.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.RodinnyStavPartnerstvi.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.RodinnyStavPartnerstvi.zmenaCas;

                    robNETOsoba.RodinnyStavPartnerstvi = osobaResponse.RodinnyStavPartnerstvi.Value.ToString();
                }
            }
            else {
                robNETOsoba.RodinnyStavPartnerstviStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.RodinnyStavPartnerstvi, false);
            }
            if (robNETOsoba.RodinnyStavPartnerstviStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.RodinnyStavPartnerstvi) + ", ");

            #endregion
            #region OmezeniSvepravnosti

            if (osobaResponse.OmezeniSvepravnosti != null)
            {
                robNETOsoba.OmezeniSvepravnostiStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.OmezeniSvepravnosti.stavSpecified, osobaResponse.OmezeniSvepravnosti.stav, enOpravneniROB.OmezeniSvepravnosti, true);
                if (robNETOsoba.OmezeniSvepravnostiStav == "OK")
                {
                    if (osobaResponse.OmezeniSvepravnosti.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.OmezeniSvepravnosti.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.OmezeniSvepravnosti.zmenaCas;

                    robNETOsoba.OmezeniSvepravnosti = osobaResponse.OmezeniSvepravnosti.Value.ToString();
                }
            }
            else {
                robNETOsoba.OmezeniSvepravnostiStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.OmezeniSvepravnosti, false);
            }
            if (robNETOsoba.OmezeniSvepravnostiStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.OmezeniSvepravnosti) + ", ");

            #endregion

            #region Email

            if (osobaResponse.Email != null)
            {
                robNETOsoba.EmailStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Email.stavSpecified, osobaResponse.Email.stav, enOpravneniROB.Email, true);
                if (robNETOsoba.EmailStav == "OK")
                {
                    if (osobaResponse.Email.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.Email.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.Email.zmenaCas;

                    robNETOsoba.Email = osobaResponse.Email.Value;
                }
            }
            else {
                robNETOsoba.EmailStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Email, false);
            }

            if (robNETOsoba.EmailStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Email) + ", ");

            #endregion

            #region Telefon

            if (osobaResponse.Telefon != null)
            {
                robNETOsoba.TelefonStav = Common.VypocteniStavuISZRRob(autorizacniToken, osobaResponse.Telefon.stavSpecified, osobaResponse.Telefon.stav, enOpravneniROB.Telefon, true);
                if (robNETOsoba.TelefonStav == "OK")
                {
                    if (osobaResponse.Telefon.zmenaCasSpecified && casNejstarsihoZaznamu.CompareTo(osobaResponse.Telefon.zmenaCas) < 0)
                        casNejstarsihoZaznamu = osobaResponse.Telefon.zmenaCas;

                    robNETOsoba.Telefon = osobaResponse.Telefon.Value;
                }
            }
            else {
                robNETOsoba.TelefonStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Telefon, false);
            }
            if (robNETOsoba.TelefonStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Telefon) + ", ");

            #endregion

            #region Certifikaty

            // A present but empty certificate list skips both the helper and the status
            // assignment. CertifikatyStav then keeps whatever value it had before this method, and
            // the audit check reads that value.
            if (osobaResponse.Certifikaty != null)
            {
                if (osobaResponse.Certifikaty.Any() == true)
                {
                    #region Zpracování obsahu certifikátů

                    // The certificate helper receives the shared change time by ref so that
                    // certificate times can raise the maximum.
                    vytvoreniSeznamuCertifikatu(autorizacniToken, osobaResponse.Certifikaty, robNETOsoba, ref casNejstarsihoZaznamu);

                    #endregion
                }
            }
            else {
                robNETOsoba.CertifikatyStav = Common.VypocteniStavuISZRRob(autorizacniToken, false, StavType.Error, enOpravneniROB.Certifikat, false);
            }
            if (robNETOsoba.CertifikatyStav != "Není oprávnění")
                zapisNeuspechuAtributuDoAuditu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Certifikat) + ", ");

            #endregion

            #region DatumAktualizace

            // The update date is the greatest change time among the OK attributes, not the time of
            // the query.
            robNETOsoba.DatumAktualizace = casNejstarsihoZaznamu;

            // DatumZmenyTrvalyPobyt is normalised to DateTime.MinValue when the permanent address
            // gave no change time or was not OK.
            if (robNETOsoba.DatumZmenyTrvalyPobyt == null)
            {
                robNETOsoba.DatumZmenyTrvalyPobyt = DateTime.MinValue;
            }
            // DatumAktualizace is normalised the same way as the permanent address change date.
            if (robNETOsoba.DatumAktualizace == null)
            {
                robNETOsoba.DatumAktualizace = DateTime.MinValue;
            }
            #endregion

            #region DatumOvereni
            // The verification date is the time of the register response, kept apart from the data
            // change times above.
            robNETOsoba.DatumOvereni = casOdpovedi;

            #endregion

            // The caller receives the audit list of attribute names that were not refused for lack
            // of permission, including names whose status is an error.
            return zapisNeuspechuAtributuDoAuditu;
        }
     }
}
