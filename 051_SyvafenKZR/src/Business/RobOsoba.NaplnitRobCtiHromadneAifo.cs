/*
 * Converts one person record from the bulk AIFO read response into this RobOsoba instance. Each
 * section of the record is copied into a matching ISZR "…StavType" object, with fixed defaults
 * when the section is missing. The copy is handed to its naplnit… method together with the
 * authorization token and the shared legal-log list. The list starts with the AIFO permission name
 * and is passed by ref through every call, so entries follow the call order. The log is written
 * once at the very end, so an exception thrown by any earlier step leaves no log entry for this
 * record.
 */
using System;
using System.Collections.Generic;

namespace Syvafen.KZR.Business
{
    public partial class RobOsoba
    {
        /// <summary>
        /// Only autorizacniToken reaches the per-field methods; prihlasovaciToken is used solely
        /// for the final log write. The data argument itself is dereferenced without a null check,
        /// unlike its sections.
        /// </summary>
        internal void Naplnit(Syvafen.KZR.ISZR.RobCtiHromadneAifo.RobCtiHromadneAifoDataResponseTypeOsoba data, Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken, Syvafen.IDM.Business.AutorizacniToken autorizacniToken)
        {
            // Accumulates the names of the items this call fills in; it must exist before the
            // first naplnit… call because each of them receives it by ref.
            List<string> zakonnyLog = new List<string>();

            // přidám přiznání do zákonného logu
            zakonnyLog.Add(autorizacniToken.CeskyNazevPolozky(Syvafen.IDM.Business.enOpravneniROB.Aifo));

            // předvyplním DatumAktualizace;
            DatumAktualizace = DateTime.MinValue;

            // Defaults for a missing section: Value null, stav nedefinovany, both Specified flags
            // false, zmenaCas DateTime.MinValue. The name is still passed on in that state, so
            // naplnitJmeno runs even for an empty record.
            Syvafen.KZR.ISZR.JmenoStavType jmeno = new Syvafen.KZR.ISZR.JmenoStavType();
            jmeno.Value = data.Jmeno != null ? data.Jmeno.Value : null;
            jmeno.stav = data.Jmeno != null ? data.Jmeno.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            jmeno.stavSpecified = data.Jmeno != null ? data.Jmeno.stavSpecified : false;
            jmeno.zmenaCas = data.Jmeno != null ? data.Jmeno.zmenaCas : DateTime.MinValue;
            jmeno.zmenaCasSpecified = data.Jmeno != null ? data.Jmeno.zmenaCasSpecified : false;
            naplnitJmeno(jmeno, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.PrijmeniStavType prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType();
            prijmeni.Value = data.Prijmeni != null ? data.Prijmeni.Value : null;
            prijmeni.stav = data.Prijmeni != null ? data.Prijmeni.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            prijmeni.stavSpecified = data.Prijmeni != null ? data.Prijmeni.stavSpecified : false;
            prijmeni.zmenaCas = data.Prijmeni != null ? data.Prijmeni.zmenaCas : DateTime.MinValue;
            prijmeni.zmenaCasSpecified = data.Prijmeni != null ? data.Prijmeni.zmenaCasSpecified : false;
            naplnitPrijmeni(prijmeni, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.DatumNarozeniStavType datumNarozeni = new Syvafen.KZR.ISZR.DatumNarozeniStavType();
            // DateTime is a value type, so a missing birth date becomes DateTime.MinValue rather
            // than null; together with stavSpecified false this marks the absence.
            datumNarozeni.Value = data.DatumNarozeni != null ? data.DatumNarozeni.Value : DateTime.MinValue;
            datumNarozeni.stav = data.DatumNarozeni != null ? data.DatumNarozeni.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            datumNarozeni.stavSpecified = data.DatumNarozeni != null ? data.DatumNarozeni.stavSpecified : false;
            datumNarozeni.zmenaCas = data.DatumNarozeni != null ? data.DatumNarozeni.zmenaCas : DateTime.MinValue;
            datumNarozeni.zmenaCasSpecified = data.DatumNarozeni != null ? data.DatumNarozeni.zmenaCasSpecified : false;
            naplnitDatumNarozeni(datumNarozeni, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.MistoNarozeniStavType mistoNarozeni = new Syvafen.KZR.ISZR.MistoNarozeniStavType();
            // Birthplace carries its data in Item rather than Value; a missing section leaves Item
            // null.
            mistoNarozeni.Item = data.MistoNarozeni != null ? data.MistoNarozeni.Item : null;
            mistoNarozeni.stav = data.MistoNarozeni != null ? data.MistoNarozeni.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            mistoNarozeni.stavSpecified = data.MistoNarozeni != null ? data.MistoNarozeni.stavSpecified : false;
            mistoNarozeni.zmenaCas = data.MistoNarozeni != null ? data.MistoNarozeni.zmenaCas : DateTime.MinValue;
            mistoNarozeni.zmenaCasSpecified = data.MistoNarozeni != null ? data.MistoNarozeni.zmenaCasSpecified : false;
            naplnitMistoNarozeni(mistoNarozeni, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.DatumUmrtiStavType datumUmrti = new Syvafen.KZR.ISZR.DatumUmrtiStavType();
            // When the death-date section is missing, nothing is assigned here. datumUmrti then
            // keeps whatever its parameterless constructor gives, instead of the explicit defaults
            // written out for the other sections. naplnitDatumUmrti is still called.
            if (data.DatumUmrti != null)
            {
                datumUmrti.Value = data.DatumUmrti.Value;
                datumUmrti.stav = data.DatumUmrti.stav;
                datumUmrti.stavSpecified = data.DatumUmrti.stavSpecified;
                datumUmrti.zmenaCas = data.DatumUmrti.zmenaCas;
                datumUmrti.zmenaCasSpecified = data.DatumUmrti.zmenaCasSpecified;
            }
            naplnitDatumUmrti(datumUmrti, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.MistoUmrtiStavType mistoUmrti = new Syvafen.KZR.ISZR.MistoUmrtiStavType();
            // Same Item-based shape as the birthplace; a missing section gives Item null and stav
            // nedefinovany.
            mistoUmrti.Item = data.MistoUmrti != null ? data.MistoUmrti.Item : null;
            mistoUmrti.stav = data.MistoUmrti != null ? data.MistoUmrti.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            mistoUmrti.stavSpecified = data.MistoUmrti != null ? data.MistoUmrti.stavSpecified : false;
            mistoUmrti.zmenaCas = data.MistoUmrti != null ? data.MistoUmrti.zmenaCas : DateTime.MinValue;
            mistoUmrti.zmenaCasSpecified = data.MistoUmrti != null ? data.MistoUmrti.zmenaCasSpecified : false;
            naplnitMistoUmrti(mistoUmrti, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.DatumPravniMociUmrtiStavType datumPravniMociUmrti = new Syvafen.KZR.ISZR.DatumPravniMociUmrtiStavType();
            // As with the birth date, a missing date of legal effect of death is expressed as
            // DateTime.MinValue with stavSpecified false.
            datumPravniMociUmrti.Value = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.Value : DateTime.MinValue;
            datumPravniMociUmrti.stav = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            datumPravniMociUmrti.stavSpecified = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.stavSpecified : false;
            datumPravniMociUmrti.zmenaCas = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.zmenaCas : DateTime.MinValue;
            datumPravniMociUmrti.zmenaCasSpecified = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.zmenaCasSpecified : false;
            naplnitDatumPravniMociUmrti(datumPravniMociUmrti, autorizacniToken, ref zakonnyLog);

            // Unlike documents, a missing citizenship array is treated as an empty one. The items
            // themselves are not null-checked.
            Syvafen.KZR.ISZR.ObcanstviStavType[] obcanstvi = new Syvafen.KZR.ISZR.ObcanstviStavType[data.Obcanstvi?.Length ?? 0];
            // This index is declared once and reused for the document loop further down, which
            // resets it to 0 before use.
            int i = 0;
            foreach (var item in data.Obcanstvi ?? new Syvafen.KZR.ISZR.ObcanstviStavType[0])
            {
                // Each citizenship entry is rebuilt field by field into a new object. The array
                // passed on therefore holds fresh instances rather than the response's own. Its
                // length equals the input length, for example 2 citizenships give a 2-element
                // array.
                Syvafen.KZR.ISZR.ObcanstviStavType o = new Syvafen.KZR.ISZR.ObcanstviStavType();
                o.Value = item.Value;
                o.stav = item.stav;
                o.stavSpecified = item.stavSpecified;
                o.zmenaCas = item.zmenaCas;
                o.zmenaCasSpecified = item.zmenaCasSpecified;
                obcanstvi[i] = o;
                i++;
            }
            naplnitStatniObcanstvi(obcanstvi, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.DatovaSchrankaStavType datovaSchranka = new Syvafen.KZR.ISZR.DatovaSchrankaStavType();
            // The data-box identifier defaults to null when the section is absent.
            datovaSchranka.Value = data.DatovaSchranka != null ? data.DatovaSchranka.Value : null;
            datovaSchranka.stav = data.DatovaSchranka != null ? data.DatovaSchranka.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            datovaSchranka.stavSpecified = data.DatovaSchranka != null ? data.DatovaSchranka.stavSpecified : false;
            datovaSchranka.zmenaCas = data.DatovaSchranka != null ? data.DatovaSchranka.zmenaCas : DateTime.MinValue;
            datovaSchranka.zmenaCasSpecified = data.DatovaSchranka != null ? data.DatovaSchranka.zmenaCasSpecified : false;
            naplnitDatovaSchranka(datovaSchranka, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.DorucovaciAdresaStavType dorucovaciAdresa = new Syvafen.KZR.ISZR.DorucovaciAdresaStavType();
            // A missing delivery address gives AdresaCr 0 with AdresaCrSpecified false,
            // AdresaOstatni null, and typAdresy adresaCrOdkaz with typAdresySpecified false. The
            // Specified flag, not the type value, tells that no type was sent.
            dorucovaciAdresa.AdresaCr = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.AdresaCr : 0;
            dorucovaciAdresa.AdresaCrSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.AdresaCrSpecified : false;
            dorucovaciAdresa.AdresaOstatni = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.AdresaOstatni : null;
            dorucovaciAdresa.typAdresy = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.typAdresy : ISZR.RobCtiHromadneAifo.TypDorucovaciAdresyType.adresaCrOdkaz;
            dorucovaciAdresa.typAdresySpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.typAdresySpecified : false;
            dorucovaciAdresa.stav = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            dorucovaciAdresa.stavSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.stavSpecified : false;
            dorucovaciAdresa.zmenaCas = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.zmenaCas : DateTime.MinValue;
            dorucovaciAdresa.zmenaCasSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.zmenaCasSpecified : false;
            naplnitDorucovaciAdresa(dorucovaciAdresa, autorizacniToken, ref zakonnyLog);

            Syvafen.KZR.ISZR.AdresaPobytuStavType adresaPobytu = new Syvafen.KZR.ISZR.AdresaPobytuStavType();
            // For a missing residence address, adresaUradu and Value fall back to false and 0, and
            // their Specified flags are false. A zero Value alone therefore does not tell absence
            // apart from a real 0.
            adresaPobytu.adresaUradu = data.AdresaPobytu != null ? data.AdresaPobytu.adresaUradu : false;
            adresaPobytu.adresaUraduSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.adresaUraduSpecified : false;
            adresaPobytu.Value = data.AdresaPobytu != null ? data.AdresaPobytu.Value : 0;
            adresaPobytu.stav = data.AdresaPobytu != null ? data.AdresaPobytu.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
            adresaPobytu.stavSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.stavSpecified : false;
            adresaPobytu.zmenaCas = data.AdresaPobytu != null ? data.AdresaPobytu.zmenaCas : DateTime.MinValue;
            adresaPobytu.zmenaCasSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.zmenaCasSpecified : false;
            naplnitAdresaPobytu(adresaPobytu, autorizacniToken, ref zakonnyLog);

            // Documents are the one section whose absence skips its naplnit… call entirely. A null
            // array means naplnitDoklady is not run and adds nothing to the log.
            if (data.Doklady != null)
            {
                Syvafen.KZR.ISZR.DokladStavType[] doklady = new Syvafen.KZR.ISZR.DokladStavType[data.Doklady.Length];
                i = 0;
                foreach (var item in data.Doklady)
                {
                    Syvafen.KZR.ISZR.DokladStavType d = new Syvafen.KZR.ISZR.DokladStavType();
                    // Null items are not dropped but turned into default-filled entries, so
                    // positions are kept. For example, 3 input documents with a null in the middle
                    // yield 3 entries. The middle one has null Cislo and Druh, stav nedefinovany
                    // and MinValue time.
                    d.Cislo = item != null ? item.Cislo : null;
                    d.Druh = item != null ? item.Druh : null;
                    d.stav = item != null ? item.stav : ISZR.RobCtiHromadneAifo.StavType.nedefinovany;
                    d.stavSpecified = item != null ? item.stavSpecified : false;
                    d.zmenaCas = item != null ? item.zmenaCas : DateTime.MinValue;
                    d.zmenaCasSpecified = item != null ? item.zmenaCasSpecified : false;
                    doklady[i] = d;
                    i++;
                }
                naplnitDoklady(doklady, autorizacniToken, ref zakonnyLog);
            }

            // pokud nemám nastavenou hodnotu, resetuji DatumAktualizace
            if (DatumAktualizace == DateTime.MinValue)
            {
                // DatumAktualizace was set to DateTime.MinValue at the start as a marker. If none
                // of the naplnit… calls in between replaced it, the property ends as null rather
                // than keeping the marker.
                DatumAktualizace = null;
            }

            // zapiš do zákonného logu
            Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, zakonnyLog);
        }
    }
}
