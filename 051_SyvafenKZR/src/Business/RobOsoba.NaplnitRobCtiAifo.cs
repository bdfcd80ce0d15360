/*
 * Copies one person's record from a RobCtiAifo response into this RobOsoba, item by item, and then
 * writes the legal log. Naplnit turns each response item into the matching KZR.ISZR state type,
 * using default values where the item is missing. It hands that object to the naplnit helper for
 * the item, together with the authorization token and one log list passed by ref. The list starts
 * with the name of the Aifo permission, and the helpers can add to it. Common.zapisZakonnyLog
 * writes it only after all items have been handled. DatumAktualizace is set to DateTime.MinValue
 * at the start; if it still holds that value after the helpers run, it ends as null.
 */
using System;
using System.Collections.Generic;

using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobCtiAifo;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;
using StavType = Syvafen.IDM.ISZR.StavType;

namespace Syvafen.KZR.Business
{
    using RobCtiAifoDataResponseType = KZR.ISZR.RobCtiAifo.RobCtiAifoDataResponseType;
    using MistoNarozeniStavType = KZR.ISZR.MistoNarozeniStavType;
    using MistoUmrtiStavType = KZR.ISZR.MistoUmrtiStavType;
    using DorucovaciAdresaStavType = KZR.ISZR.DorucovaciAdresaStavType;
    using AdresaPobytuStavType = KZR.ISZR.AdresaPobytuStavType;

    /// <summary>
    /// Objekt popisuje konkrétní osobu. Obsahuje informace o konkrétní osobě (např. jméno a příjmení jiné atributy) a dále 
    /// informace o agendách, do kterých je daná osoba zapsána (viz RefAgendaOsoba).
    /// </summary>
    public partial class RobOsoba
    {
        /// <summary>
        /// Fills the person from a RobCtiAifo response and writes one legal log entry for the whole
        /// read. data and autorizacniToken are dereferenced without null checks, so both must be
        /// non-null. Items are handled in a fixed order, and every helper receives the same log
        /// list.
        /// </summary>
        internal void Naplnit(RobCtiAifoDataResponseType data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
        {
            // The log opens with the Czech name of the Aifo permission. Each helper receives this
            // list by ref, so all entries build up in one list that is written once at the end.
            List<string> zakonnyLog = new List<string> { autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo) };

            // MinValue serves as an "unset" marker. Resetting it here means a date left from an
            // earlier fill cannot survive, and the check near the end turns an untouched marker
            // into null.
            DatumAktualizace = DateTime.MinValue;
            // A missing item still becomes a non-null object: Value null, stav nedefinovany, both
            // Specified flags false and zmenaCas MinValue. The same fallback is used for most
            // items below, so the helpers never receive null.
            JmenoStavType JmenoSet = new JmenoStavType { Value = data.Jmeno?.Value, stav = data.Jmeno != null ? data.Jmeno.stav : StavType.nedefinovany, stavSpecified = data.Jmeno != null ? data.Jmeno.stavSpecified : false, zmenaCas = data.Jmeno != null ? data.Jmeno.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.Jmeno != null ? data.Jmeno.zmenaCasSpecified : false };
            naplnitJmeno(JmenoSet, autorizacniToken, ref zakonnyLog);

            PrijmeniStavType PrijmeniSet = new PrijmeniStavType { Value = data.Prijmeni?.Value, stav = data.Prijmeni != null ? data.Prijmeni.stav : StavType.nedefinovany, stavSpecified = data.Prijmeni != null ? data.Prijmeni.stavSpecified : false, zmenaCas = data.Prijmeni != null ? data.Prijmeni.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.Prijmeni != null ? data.Prijmeni.zmenaCasSpecified : false };
            naplnitPrijmeni(PrijmeniSet, autorizacniToken, ref zakonnyLog);

            // Value is a DateTime and cannot be null, so a missing birth date falls back to
            // DateTime.MinValue.
            DatumNarozeniStavType DatumNarozeniSet = new DatumNarozeniStavType { Value = data.DatumNarozeni != null ? data.DatumNarozeni.Value : DateTime.MinValue, stav = data.DatumNarozeni != null ? data.DatumNarozeni.stav : StavType.nedefinovany, stavSpecified = data.DatumNarozeni != null ? data.DatumNarozeni.stavSpecified : false, zmenaCas = data.DatumNarozeni != null ? data.DatumNarozeni.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.DatumNarozeni != null ? data.DatumNarozeni.zmenaCasSpecified : false };
            naplnitDatumNarozeni(DatumNarozeniSet, autorizacniToken, ref zakonnyLog);

            MistoNarozeniStavType MistoNarozeniSet = new MistoNarozeniStavType { Item = data.MistoNarozeni != null ? data.MistoNarozeni.Item : null, stav = data.MistoNarozeni != null ? data.MistoNarozeni.stav : StavType.nedefinovany, stavSpecified = data.MistoNarozeni != null ? data.MistoNarozeni.stavSpecified : false, zmenaCas = data.MistoNarozeni != null ? data.MistoNarozeni.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.MistoNarozeni != null ? data.MistoNarozeni.zmenaCasSpecified : false };
            naplnitMistoNarozeni(MistoNarozeniSet, autorizacniToken, ref zakonnyLog);

            // Unlike the other items, a missing DatumUmrti leaves this object with its type's
            // default field values instead of an explicit nedefinovany state and MinValue.
            DatumUmrtiStavType DatumUmrtiSet = new DatumUmrtiStavType();

            if (data.DatumUmrti != null)
            {
                DatumUmrtiSet.Value = data.DatumUmrti.Value;
                DatumUmrtiSet.stav = data.DatumUmrti.stav;
                DatumUmrtiSet.stavSpecified = data.DatumUmrti.stavSpecified;
                DatumUmrtiSet.zmenaCas = data.DatumUmrti.zmenaCas;
                DatumUmrtiSet.zmenaCasSpecified = data.DatumUmrti.zmenaCasSpecified;
            }

            naplnitDatumUmrti(DatumUmrtiSet, autorizacniToken, ref zakonnyLog);

            MistoUmrtiStavType MistoUmrtiSet = new MistoUmrtiStavType { Item = data.MistoUmrti != null ? data.MistoUmrti.Item : null, stav = data.MistoUmrti != null ? data.MistoUmrti.stav : StavType.nedefinovany, stavSpecified = data.MistoUmrti != null ? data.MistoUmrti.stavSpecified : false, zmenaCas = data.MistoUmrti != null ? data.MistoUmrti.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.MistoUmrti != null ? data.MistoUmrti.zmenaCasSpecified : false };
            naplnitMistoUmrti(MistoUmrtiSet, autorizacniToken, ref zakonnyLog);

            DatumPravniMociUmrtiStavType DatumPravniMociUmrtiSet = new DatumPravniMociUmrtiStavType { Value = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.Value : DateTime.MinValue, stav = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.stav : StavType.nedefinovany, stavSpecified = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.stavSpecified : false, zmenaCas = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.DatumPravniMociUmrti != null ? data.DatumPravniMociUmrti.zmenaCasSpecified : false };
            naplnitDatumPravniMociUmrti(DatumPravniMociUmrtiSet, autorizacniToken, ref zakonnyLog);

            // Unlike Doklady, a missing data.Obcanstvi is treated as an empty citizenship array,
            // so the citizenship is always filled; an empty array gives an empty
            // result.
            KZR.ISZR.ObcanstviStavType[] Obcanstvi = new KZR.ISZR.ObcanstviStavType[data.Obcanstvi?.Length ?? 0];
            // The index is shared with the Doklady loop below, which resets it before reuse.
            int index = 0;
            // Elements are dereferenced directly, so each citizenship entry must be non-null.
            foreach (KZR.ISZR.RobCtiAifo.ObcanstviStavType item in data.Obcanstvi ?? new KZR.ISZR.RobCtiAifo.ObcanstviStavType[0])
            {
                // Each element is copied field by field from the RobCtiAifo type to the KZR.ISZR
                // type, keeping its order; for example, two citizenships fill positions 0 and 1 of
                // a two-element array.
                KZR.ISZR.ObcanstviStavType ObcanstviItemSet = new KZR.ISZR.ObcanstviStavType { Value = item.Value, stav = item.stav, stavSpecified = item.stavSpecified, zmenaCas = item.zmenaCas, zmenaCasSpecified = item.zmenaCasSpecified };
                Obcanstvi[index] = ObcanstviItemSet;
                index++;
            }

            naplnitStatniObcanstvi(Obcanstvi, autorizacniToken, ref zakonnyLog);

            DatovaSchrankaStavType DatovaSchrankaSet = new DatovaSchrankaStavType { Value = data.DatovaSchranka?.Value, stav = data.DatovaSchranka != null ? data.DatovaSchranka.stav : StavType.nedefinovany, stavSpecified = data.DatovaSchranka != null ? data.DatovaSchranka.stavSpecified : false, zmenaCas = data.DatovaSchranka != null ? data.DatovaSchranka.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.DatovaSchranka != null ? data.DatovaSchranka.zmenaCasSpecified : false };
            naplnitDatovaSchranka(DatovaSchrankaSet, autorizacniToken, ref zakonnyLog);

            // The numeric cast copies typAdresy from the RobCtiAifo enum into the KZR.ISZR enum by
            // its underlying value, so matching members need equal values. A missing address gives
            // AdresaCr 0, type adresaCrOdkaz with typAdresySpecified false, and AdresaOstatni
            // null.
            DorucovaciAdresaStavType DorucovaciAdresaSet = new DorucovaciAdresaStavType { AdresaCr = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.AdresaCr : 0, AdresaCrSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.AdresaCrSpecified : false, AdresaOstatni = data.DorucovaciAdresa?.AdresaOstatni, typAdresy = (KZR.ISZR.TypDorucovaciAdresyType)(data.DorucovaciAdresa != null ? data.DorucovaciAdresa.typAdresy : KZR.ISZR.RobCtiAifo.TypDorucovaciAdresyType.adresaCrOdkaz), typAdresySpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.typAdresySpecified : false, stav = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.stav : StavType.nedefinovany, stavSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.stavSpecified : false, zmenaCas = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.DorucovaciAdresa != null ? data.DorucovaciAdresa.zmenaCasSpecified : false };
            naplnitDorucovaciAdresa(DorucovaciAdresaSet, autorizacniToken, ref zakonnyLog);

            // A missing address gives Value 0 and adresaUradu false, with both Specified flags
            // false.
            AdresaPobytuStavType AdresaPobytuSet = new AdresaPobytuStavType { adresaUradu = data.AdresaPobytu != null ? data.AdresaPobytu.adresaUradu : false, adresaUraduSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.adresaUraduSpecified : false, Value = data.AdresaPobytu != null ? data.AdresaPobytu.Value : 0, stav = data.AdresaPobytu != null ? data.AdresaPobytu.stav : StavType.nedefinovany, stavSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.stavSpecified : false, zmenaCas = data.AdresaPobytu != null ? data.AdresaPobytu.zmenaCas : DateTime.MinValue, zmenaCasSpecified = data.AdresaPobytu != null ? data.AdresaPobytu.zmenaCasSpecified : false };
            naplnitAdresaPobytu(AdresaPobytuSet, autorizacniToken, ref zakonnyLog);

            // When Doklady is null, naplnitDoklady is skipped entirely; this differs from
            // citizenship, which always reaches its helper.
            if (data.Doklady != null)
            {
                KZR.ISZR.DokladStavType[] doklady = new KZR.ISZR.DokladStavType[data.Doklady.Length];
                // The index is reset because the citizenship loop left it at the citizenship
                // count.
                index = 0;
                foreach (KZR.ISZR.RobCtiAifo.DokladStavType item in data.Doklady)
                {
                    // Unlike the citizenship loop, a null element is tolerated and becomes an
                    // entry with null Cislo and Druh, stav nedefinovany and MinValue time.
                    KZR.ISZR.DokladStavType DokladItem = new KZR.ISZR.DokladStavType { Cislo = item?.Cislo, Druh = item?.Druh, stav = item != null ? item.stav : StavType.nedefinovany, stavSpecified = item != null ? item.stavSpecified : false, zmenaCas = item != null ? item.zmenaCas : DateTime.MinValue, zmenaCasSpecified = item != null ? item.zmenaCasSpecified : false };
                    doklady[index] = DokladItem;
                    index++;
                }
                naplnitDoklady(doklady, autorizacniToken, ref zakonnyLog);
            }

            // If no helper changed the marker, the update date is reported as unknown (null)
            // rather than as DateTime.MinValue.
            if (DatumAktualizace == DateTime.MinValue)
                DatumAktualizace = null;

            // Záznem to zákonného logu
            Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, zakonnyLog);

        } //Naplnit

    } //RobOsoba
} //Syvafen.KZR.Business
