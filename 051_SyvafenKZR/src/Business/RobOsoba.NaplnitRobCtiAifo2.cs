/*
 * Maps one register read response onto this person: for each attribute it builds a local object
 * from the matching response element and passes it, with the authorization token and a shared log
 * list, to that attribute's naplnit method. A missing element does not stop the flow. The
 * single-valued attributes and the citizenship array always get an object built from default
 * values, while documents and certificates are skipped when their arrays are null.
 * DatumAktualizace is shared state: it starts as a sentinel and is turned into null at the end if
 * nothing moved it. The access log is written only after every attribute has been processed.
 */
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.Services.Interfaces;
using System;
using System.Collections.Generic;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using RobCtiAifo2 = Syvafen.KZR.ISZR.RobCtiAifo2;

namespace Syvafen.KZR.Business
{
    public partial class RobOsoba
    {
        /// <summary>
        /// Copies every attribute of the register response into this person, passing each through
        /// its own naplnit method together with the authorization token, and then writes the access
        /// log. A null data.Obcanstvi array is treated as an empty one.
        /// </summary>
        internal void Naplnit(RobCtiAifo2.RobCtiAifoDataResponseType data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
        {
            // The single log list is passed by ref to every naplnit call, so it collects the names
            // of all logged items from the whole lookup.
            List<string> zakonnyLog = new List<string>();
            // The AIFO item is always put on the log list first, before any attribute is
            // processed, so it is logged for every lookup.
            zakonnyLog.Add(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));
            // DateTime.MinValue is a sentinel for 'no update time yet'. If it is still MinValue
            // after all naplnit calls, it is replaced by null at the end.
            DatumAktualizace = DateTime.MinValue;
        
            // The null-conditional form means a missing data.Jmeno never reaches naplnitJmeno as
            // null. Value becomes null, stav becomes the enum's default, and both Specified flags
            // become false. For example, a response without Jmeno yields an object with Value
            // null, stavSpecified false and zmenaCas DateTime.MinValue.
            JmenoStavType jmeno = new JmenoStavType() { Value = data.Jmeno?.Value, stav = (data.Jmeno?.stav).GetValueOrDefault(), stavSpecified = (data.Jmeno?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.Jmeno?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.Jmeno?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitJmeno(jmeno, autorizacniToken, ref zakonnyLog);
            PrijmeniStavType prijmeni = new PrijmeniStavType() { Value = data.Prijmeni?.Value, stav = (data.Prijmeni?.stav).GetValueOrDefault(), stavSpecified = (data.Prijmeni?.stavSpecified).GetValueOrDefault(),  zmenaCas = (data.Prijmeni?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.Prijmeni?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitPrijmeni(prijmeni, autorizacniToken, ref zakonnyLog);
            // For a value-type Value such as this date, a missing element gives DateTime.MinValue,
            // because GetValueOrDefault returns the type's default.
            DatumNarozeniStavType datumNarozeni = new DatumNarozeniStavType() { Value = (data.DatumNarozeni?.Value).GetValueOrDefault(), stav = (data.DatumNarozeni?.stav).GetValueOrDefault(), stavSpecified = (data.DatumNarozeni?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.DatumNarozeni?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.DatumNarozeni?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitDatumNarozeni(datumNarozeni, autorizacniToken, ref zakonnyLog);
            // Only the Item reference is copied, so mistoNarozeni shares that object with the
            // response.
            MistoNarozeniStavType mistoNarozeni = new MistoNarozeniStavType() { Item = data.MistoNarozeni?.Item, stav = (data.MistoNarozeni?.stav).GetValueOrDefault(), stavSpecified = (data.MistoNarozeni?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.MistoNarozeni?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.MistoNarozeni?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitMistoNarozeni(mistoNarozeni, autorizacniToken, ref zakonnyLog);
            // The if block leaves the same defaults as the null-conditional pattern used for the
            // other attributes. A missing DatumUmrti still gives a non-null object with both
            // Specified flags false.
            DatumUmrtiStavType datumUmrti = new DatumUmrtiStavType();
            if (data.DatumUmrti != null)
            {
                datumUmrti.Value =  data.DatumUmrti.Value;
                datumUmrti.stav = data.DatumUmrti.stav;
                datumUmrti.stavSpecified = data.DatumUmrti.stavSpecified;
                datumUmrti.zmenaCas = data.DatumUmrti.zmenaCas;
                datumUmrti.zmenaCasSpecified = data.DatumUmrti.zmenaCasSpecified;
            }
            naplnitDatumUmrti(datumUmrti, autorizacniToken, ref zakonnyLog);
            MistoUmrtiStavType mistoUmrti = new MistoUmrtiStavType() { Item = data.MistoUmrti?.Item, stav = (data.MistoUmrti?.stav).GetValueOrDefault(), stavSpecified = (data.MistoUmrti?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.MistoUmrti?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.MistoUmrti?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitMistoUmrti(mistoUmrti, autorizacniToken, ref zakonnyLog);
            DatumPravniMociUmrtiStavType datumPravniMociUmrti = new DatumPravniMociUmrtiStavType() { Value = (data.DatumPravniMociUmrti?.Value).GetValueOrDefault(), stav = (data.DatumPravniMociUmrti?.stav).GetValueOrDefault(), stavSpecified = (data.DatumPravniMociUmrti?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.DatumPravniMociUmrti?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.DatumPravniMociUmrti?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitDatumPravniMociUmrti(datumPravniMociUmrti, autorizacniToken, ref zakonnyLog);
            // The array is sized from the response, or zero when Obcanstvi is null.
            // naplnitStatniObcanstvi therefore always gets an array, empty rather than null.
            ObcanstviStavType[] statniObcanstvi = new ObcanstviStavType[data.Obcanstvi?.Length ?? 0];
            int index = 0;
            // The same null fallback is used for the loop, so a null array runs zero iterations.
            // For example, three citizenships give an array of length 3 and index ends at 3.
            foreach (RobCtiAifo2.ObcanstviStavType item in data.Obcanstvi ?? new RobCtiAifo2.ObcanstviStavType[0])
            {
                // Each response element is copied field by field into the local type, so the
                // result no longer depends on the response's array.
                ObcanstviStavType o = new ObcanstviStavType() { Value = item.Value, stav = item.stav, stavSpecified = item.stavSpecified, zmenaCas = item.zmenaCas, zmenaCasSpecified = item.zmenaCasSpecified };
                statniObcanstvi[index] = o;
                index++;
            }
            // Arrays of reference types are covariant, so this is the same array viewed through
            // the interface, not a copy. Storing a different IObcanstviStavType implementation
            // into it would throw ArrayTypeMismatchException.
            IObcanstviStavType[] obcanstvi = statniObcanstvi;
            naplnitStatniObcanstvi(obcanstvi, autorizacniToken, ref zakonnyLog);
            DatovaSchrankaStavType datovaSchranka = new DatovaSchrankaStavType() { Value = data.DatovaSchranka?.Value, stav = (data.DatovaSchranka?.stav).GetValueOrDefault(), stavSpecified = (data.DatovaSchranka?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.DatovaSchranka?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.DatovaSchranka?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitDatovaSchranka(datovaSchranka, autorizacniToken, ref zakonnyLog);
            // typAdresy is converted by a numeric cast from the response enum. The two enums must
            // therefore agree value by value, and a missing address gives the value 0 of
            // TypDorucovaciAdresyType.
            DorucovaciAdresaStavType dorucovaciAdresa = new DorucovaciAdresaStavType() { AdresaCr = (data.DorucovaciAdresa?.AdresaCr).GetValueOrDefault(), AdresaCrSpecified = (data.DorucovaciAdresa?.AdresaCrSpecified).GetValueOrDefault(), AdresaOstatni = data.DorucovaciAdresa?.AdresaOstatni, typAdresy = (TypDorucovaciAdresyType)(data.DorucovaciAdresa?.typAdresy).GetValueOrDefault(), typAdresySpecified = (data.DorucovaciAdresa?.typAdresySpecified).GetValueOrDefault(), stav = (data.DorucovaciAdresa?.stav).GetValueOrDefault(), stavSpecified = (data.DorucovaciAdresa?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.DorucovaciAdresa?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.DorucovaciAdresa?.zmenaCasSpecified).GetValueOrDefault()};
            naplnitDorucovaciAdresa(dorucovaciAdresa, autorizacniToken, ref zakonnyLog);
            // adresaUradu and its Specified flag are carried over with the same defaults as the
            // rest: false when AdresaPobytu is missing.
            AdresaPobytuStavType adresaPobytu = new AdresaPobytuStavType() { adresaUradu = (data.AdresaPobytu?.adresaUradu).GetValueOrDefault(), adresaUraduSpecified = (data.AdresaPobytu?.adresaUraduSpecified).GetValueOrDefault(), Value = (data.AdresaPobytu?.Value).GetValueOrDefault(), stav = (data.AdresaPobytu?.stav).GetValueOrDefault(), stavSpecified = (data.AdresaPobytu?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.AdresaPobytu?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.AdresaPobytu?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitAdresaPobytu(adresaPobytu, autorizacniToken, ref zakonnyLog);
            // Unlike citizenship, a null Doklady array means naplnitDoklady is not called at all,
            // so nothing for documents reaches the log or the person in that case.
            if (data.Doklady != null)
            {
                // Sized from the response, so the loop below fills every slot exactly once.
                DokladStavType2[] doklady = new DokladStavType2[data.Doklady.Length];
                // The index of the citizenship loop is reused here. It must be reset to zero
                // here, or writes would start past the end of the new array.
                index = 0;
                foreach (RobCtiAifo2.DokladStavType item in data.Doklady)
                {
                    // Individual elements may be null here and are tolerated: Cislo and Druh
                    // become null and stavSpecified becomes false. PlatnostDo is taken only when
                    // PlatnostDoSpecified is true and is otherwise MinValue, so an unsent date
                    // reads the same as a missing element.
                    DokladStavType2 o = new DokladStavType2() { Cislo = item?.Cislo, Druh = item?.Druh, PlatnostDo = (item != null && item.PlatnostDoSpecified ? item.PlatnostDo : DateTime.MinValue), stav = (item?.stav).GetValueOrDefault(), stavSpecified = item != null && item.stavSpecified, zmenaCas = (item?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (item?.zmenaCasSpecified).GetValueOrDefault() };
                    doklady[index] = o;
                    index++;
                }
                IDokladStavType2[] dokladyObcana = doklady;
                // The call sits inside the null check, so it only runs with an array that matches
                // the response length.
                naplnitDoklady(dokladyObcana, autorizacniToken, ref zakonnyLog);
            }
            RodnePrijmeniStavType rodnePrijmeni = new RodnePrijmeniStavType() { Value = data.RodnePrijmeni?.Value, stav = (data.RodnePrijmeni?.stav).GetValueOrDefault(), stavSpecified = (data.RodnePrijmeni?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.RodnePrijmeni?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.RodnePrijmeni?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitRodnePrijmeni(rodnePrijmeni, autorizacniToken, ref zakonnyLog);
            PohlaviStavType pohlavi = new PohlaviStavType() { Value = (data.Pohlavi?.Value).GetValueOrDefault(), stav = (data.Pohlavi?.stav).GetValueOrDefault(), stavSpecified = (data.Pohlavi?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.Pohlavi?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.Pohlavi?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitPohlavi(pohlavi, autorizacniToken, ref zakonnyLog);
            EmailStavType email = new EmailStavType() { Value = data.Email?.Value, stav = (data.Email?.stav).GetValueOrDefault(), stavSpecified = (data.Email?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.Email?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.Email?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitEmail(email, autorizacniToken, ref zakonnyLog);
            TelefonStavType telefon = new TelefonStavType() { Value = data.Telefon?.Value, stav = (data.Telefon?.stav).GetValueOrDefault(), stavSpecified = (data.Telefon?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.Telefon?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.Telefon?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitTelefon(telefon, autorizacniToken, ref zakonnyLog);
            RodinnyStavPartnerstviStavType rodinnyStavPartnerstvi = new RodinnyStavPartnerstviStavType() { Value = (data.RodinnyStavPartnerstvi?.Value).GetValueOrDefault(), stav = (data.RodinnyStavPartnerstvi?.stav).GetValueOrDefault(), stavSpecified = (data.RodinnyStavPartnerstvi?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.RodinnyStavPartnerstvi?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.RodinnyStavPartnerstvi?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitRodinnyStavPartnerstvi(rodinnyStavPartnerstvi, autorizacniToken, ref zakonnyLog);
            OmezeniSvepravnostiStavType omezeniSvepravnosti = new OmezeniSvepravnostiStavType() { Value = (data.OmezeniSvepravnosti?.Value).GetValueOrDefault(), stav = (data.OmezeniSvepravnosti?.stav).GetValueOrDefault(), stavSpecified = (data.OmezeniSvepravnosti?.stavSpecified).GetValueOrDefault(), zmenaCas = (data.OmezeniSvepravnosti?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (data.OmezeniSvepravnosti?.zmenaCasSpecified).GetValueOrDefault() };
            naplnitOmezeniSvepravnosti(omezeniSvepravnosti, autorizacniToken, ref zakonnyLog);
            // Certificates follow the same rule as documents: when the array is null,
            // naplnitCertifikaty is skipped entirely.
            if (data.Certifikaty != null)
            {
                CertifikatStavType[] certifikaty = new CertifikatStavType[data.Certifikaty.Length];
                // Reset for the same reason as before the documents loop. Otherwise index would
                // continue from the previous loop's count.
                index = 0;
                foreach (RobCtiAifo2.CertifikatStavType item in data.Certifikaty)
                {
                    // The serial number comes from item.Item. OdvolanoOd is MinValue when the
                    // element is null or OdvolanoOdSpecified is false, but PlatnostDo is taken
                    // whenever the element exists, without a Specified check. A null element gives
                    // SerioveCislo as its type's default and Vydavatel null.
                    CertifikatStavType o = new CertifikatStavType() { SerioveCislo = (item?.Item).GetValueOrDefault(), Vydavatel = item?.Vydavatel, PlatnostDo = (item?.PlatnostDo).GetValueOrDefault(), OdvolanoOd = (item == null || !item.OdvolanoOdSpecified ? DateTime.MinValue : item.OdvolanoOd), stav = (item?.stav).GetValueOrDefault(), stavSpecified = item != null && item.stavSpecified, zmenaCas = (item?.zmenaCas).GetValueOrDefault(), zmenaCasSpecified = (item?.zmenaCasSpecified).GetValueOrDefault() };
                    certifikaty[index] = o;
                    index++;
                }
                // Covariant view of the same array, as with citizenship and documents.
                ICertifikatStavType[] certifikatyObcana = certifikaty;
                naplnitCertifikaty(certifikatyObcana, autorizacniToken, ref zakonnyLog);
            }
            // If no naplnit call changed the sentinel set at the start, the update date is
            // reported as unknown (null) rather than as DateTime.MinValue. For example, a response
            // whose attributes never set DatumAktualizace leaves it null.
            if (DatumAktualizace == DateTime.MinValue)
                DatumAktualizace = null;
            // The log has to be written last. Every naplnit call above receives the list by ref
            // and can add to it, so logging earlier would miss attributes added later.
            Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, zakonnyLog);
        }
    }
}
