/*
 * Copies one person record from an AIFO bulk-read response into this RobOsoba and then writes the
 * statutory access log. Each attribute of the response is first rebuilt as a local wrapper object
 * carrying Value, stav, zmenaCas and their Specified flags, with fixed defaults when the attribute
 * is missing. That wrapper goes to the matching naplnit helper, together with the authorization
 * token and one shared list of findable attribute names passed by ref. Helpers run in a fixed
 * order, and the log call comes last so it receives the list after every helper has run.
 * DatumAktualizace is reset at the start and turned into null at the end if it was never moved off
 * DateTime.MinValue.
 */
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.Services.Interfaces;
using System;
using System.Collections.Generic;
using RobCtiHromadneAifo2 = Syvafen.KZR.ISZR.RobCtiHromadneAifo2;

namespace Syvafen.KZR.Business
{
    public partial class RobOsoba
    {
        /// <summary>
        /// z vrácených dat doplní instanci
        /// nastavuje se, že vrácená data jsou dohledatelná atributem
        /// nastavení vrácá seznam s úspěšnými dohledávacími atributy ke dohledání dané osoby
        /// </summary>
        internal void Naplnit(ISZR.RobCtiHromadneAifo2.RobCtiHromadneAifoDataResponseTypeOsoba data, PrihlasovaciToken prihlasovaciToken, AutorizacniToken autorizacniToken)
        {
            // Collects the Czech names of the attributes reported as findable for this person; the
            // same instance is handed by ref to every helper below and finally to the log.
            List<string> seznamDohledatelnychAtributu = new List<string>();
            // Seeded with the name for enOpravneniROB.Aifo before any helper runs, so the logged
            // list holds at least this entry even when every attribute in the response is missing.
            seznamDohledatelnychAtributu.Add(autorizacniToken.CeskyNazevPolozky(enOpravneniROB.Aifo));

            // Start value for the comparison at the end: if nothing in the calls below changes it,
            // it stays MinValue and is then converted to null.
            DatumAktualizace = DateTime.MinValue;

            #region Jmeno
            // Pattern used by most blocks: when the response attribute is null, Value becomes
            // null, stav becomes nedefinovany, both Specified flags become false and zmenaCas
            // becomes MinValue; otherwise every field is copied one to one.
            JmenoStavType Jmeno = new JmenoStavType { Value = data.Jmeno == null ? null : data.Jmeno.Value, stav = data.Jmeno == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.Jmeno.stav, stavSpecified = data.Jmeno == null ? false : data.Jmeno.stavSpecified, zmenaCas = data.Jmeno == null ? DateTime.MinValue : data.Jmeno.zmenaCas, zmenaCasSpecified = data.Jmeno == null ? false : data.Jmeno.zmenaCasSpecified };
            // The helper is called even for a missing attribute, so it sees the nedefinovany
            // wrapper rather than no call at all.
            naplnitJmeno(Jmeno, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Prijmeni
            PrijmeniStavType Prijmeni = new PrijmeniStavType { Value = data.Prijmeni == null ? null : data.Prijmeni.Value, stav = data.Prijmeni == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.Prijmeni.stav, stavSpecified = data.Prijmeni == null ? false : data.Prijmeni.stavSpecified, zmenaCas = data.Prijmeni == null ? DateTime.MinValue : data.Prijmeni.zmenaCas, zmenaCasSpecified = data.Prijmeni == null ? false : data.Prijmeni.zmenaCasSpecified };
            naplnitPrijmeni(Prijmeni, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region DatumNarozeni
            // DateTime is a value type, so a missing birth date becomes DateTime.MinValue instead
            // of null.
            DatumNarozeniStavType DatumNarozeni = new DatumNarozeniStavType { Value = data.DatumNarozeni == null ? DateTime.MinValue : data.DatumNarozeni.Value, stav = data.DatumNarozeni == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.DatumNarozeni.stav, stavSpecified = data.DatumNarozeni == null ? false : data.DatumNarozeni.stavSpecified, zmenaCas = data.DatumNarozeni == null ? DateTime.MinValue : data.DatumNarozeni.zmenaCas, zmenaCasSpecified = data.DatumNarozeni == null ? false : data.DatumNarozeni.zmenaCasSpecified };
            naplnitDatumNarozeni(DatumNarozeni, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region MistoNarozeni
            // Birth place carries its content in Item instead of Value; a missing place gives Item
            // null.
            MistoNarozeniStavType MistoNarozeni = new MistoNarozeniStavType { Item = data.MistoNarozeni == null ? null : data.MistoNarozeni.Item, stav = data.MistoNarozeni == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.MistoNarozeni.stav, stavSpecified = data.MistoNarozeni == null ? false : data.MistoNarozeni.stavSpecified, zmenaCas = data.MistoNarozeni == null ? DateTime.MinValue : data.MistoNarozeni.zmenaCas, zmenaCasSpecified = data.MistoNarozeni == null ? false : data.MistoNarozeni.zmenaCasSpecified };
            naplnitMistoNarozeni(MistoNarozeni, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region DatumUmrti
            // Created empty and filled only when the response has a death date, so with no date
            // the fields keep whatever the wrapper's constructor gives them instead of being set
            // to nedefinovany as in the other blocks.
            DatumUmrtiStavType DatumUmrti = new DatumUmrtiStavType();
            if (data.DatumUmrti != null)
            {
                DatumUmrti.Value = data.DatumUmrti.Value;
                DatumUmrti.stav = data.DatumUmrti.stav;
                DatumUmrti.stavSpecified = data.DatumUmrti.stavSpecified;
                DatumUmrti.zmenaCas = data.DatumUmrti.zmenaCas;
                DatumUmrti.zmenaCasSpecified = data.DatumUmrti.zmenaCasSpecified;
            }
            naplnitDatumUmrti(DatumUmrti, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region MistoUmrti
            MistoUmrtiStavType MistoUmrti = new MistoUmrtiStavType { Item = data.MistoUmrti == null ? null : data.MistoUmrti.Item, stav = data.MistoUmrti == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.MistoUmrti.stav, stavSpecified = data.MistoUmrti == null ? false : data.MistoUmrti.stavSpecified, zmenaCas = data.MistoUmrti == null ? DateTime.MinValue : data.MistoUmrti.zmenaCas, zmenaCasSpecified = data.MistoUmrti == null ? false : data.MistoUmrti.zmenaCasSpecified };
            naplnitMistoUmrti(MistoUmrti, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region DatumPravniMociUmrti
            DatumPravniMociUmrtiStavType DatumPravniMociUmrti = new DatumPravniMociUmrtiStavType { Value = data.DatumPravniMociUmrti == null ? DateTime.MinValue : data.DatumPravniMociUmrti.Value, stav = data.DatumPravniMociUmrti == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.DatumPravniMociUmrti.stav, stavSpecified = data.DatumPravniMociUmrti == null ? false : data.DatumPravniMociUmrti.stavSpecified, zmenaCas = data.DatumPravniMociUmrti == null ? DateTime.MinValue : data.DatumPravniMociUmrti.zmenaCas, zmenaCasSpecified = data.DatumPravniMociUmrti == null ? false : data.DatumPravniMociUmrti.zmenaCasSpecified };
            naplnitDatumPravniMociUmrti(DatumPravniMociUmrti, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Obcanstvi
            // The array size follows the response: 3 citizenships give length 3, a null list gives
            // length 0.
            ObcanstviStavType[] Obcanstvi = new ObcanstviStavType[data.Obcanstvi == null ? 0 : data.Obcanstvi.Length];
            int i = 0;
            // A null list is replaced by an empty array so the loop does nothing and the helper
            // below still runs, with an empty array.
            foreach (RobCtiHromadneAifo2.ObcanstviStavType item in data.Obcanstvi ?? new RobCtiHromadneAifo2.ObcanstviStavType[0])
            {
                // Elements are read without a null check, so a null element would throw
                // NullReferenceException, unlike the Doklady and Certifikaty loops, which map null
                // elements to defaults.
                ObcanstviStavType noveObcanstvi = new ObcanstviStavType { Value = item.Value, stav = item.stav, stavSpecified = item.stavSpecified, zmenaCas = item.zmenaCas, zmenaCasSpecified = item.zmenaCasSpecified };
                Obcanstvi[i] = noveObcanstvi;
                i++;
            }
            naplnitStatniObcanstvi(Obcanstvi, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region DatovaSchranka


            // Same null defaults as the name block; a missing data box gives Value null.
            DatovaSchrankaStavType DatovaSchranka = new DatovaSchrankaStavType { Value = data.DatovaSchranka == null ? null : data.DatovaSchranka.Value, stav = data.DatovaSchranka == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.DatovaSchranka.stav, stavSpecified = data.DatovaSchranka == null ? false : data.DatovaSchranka.stavSpecified, zmenaCas = data.DatovaSchranka == null ? DateTime.MinValue : data.DatovaSchranka.zmenaCas, zmenaCasSpecified = data.DatovaSchranka == null ? false : data.DatovaSchranka.zmenaCasSpecified };
            naplnitDatovaSchranka(DatovaSchranka, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region DorucovaciAdresa
            // A missing delivery address gives AdresaCr 0, AdresaOstatni null and typAdresy
            // adresaCrOdkaz with typAdresySpecified false, so the type field alone does not show
            // that the address is absent.
            DorucovaciAdresaStavType DorucovaciAdresa = new DorucovaciAdresaStavType { AdresaCr = data.DorucovaciAdresa == null ? 0 : data.DorucovaciAdresa.AdresaCr, AdresaCrSpecified = data.DorucovaciAdresa == null ? false : data.DorucovaciAdresa.AdresaCrSpecified, AdresaOstatni = data.DorucovaciAdresa == null ? null : data.DorucovaciAdresa.AdresaOstatni, typAdresy = data.DorucovaciAdresa == null ? RobCtiHromadneAifo2.TypDorucovaciAdresyType.adresaCrOdkaz : data.DorucovaciAdresa.typAdresy, typAdresySpecified = data.DorucovaciAdresa == null ? false : data.DorucovaciAdresa.typAdresySpecified, stav = data.DorucovaciAdresa == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.DorucovaciAdresa.stav, stavSpecified = data.DorucovaciAdresa == null ? false : data.DorucovaciAdresa.stavSpecified, zmenaCas = data.DorucovaciAdresa == null ? DateTime.MinValue : data.DorucovaciAdresa.zmenaCas, zmenaCasSpecified = data.DorucovaciAdresa == null ? false : data.DorucovaciAdresa.zmenaCasSpecified };
            naplnitDorucovaciAdresa(DorucovaciAdresa, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region AdresaPobytu
            // A missing residence address gives Value 0 and adresaUradu false, both marked not
            // specified.
            AdresaPobytuStavType AdresaPobytu = new AdresaPobytuStavType { adresaUradu = data.AdresaPobytu == null ? false : data.AdresaPobytu.adresaUradu, adresaUraduSpecified = data.AdresaPobytu == null ? false : data.AdresaPobytu.adresaUraduSpecified, Value = data.AdresaPobytu == null ? 0 : data.AdresaPobytu.Value, stav = data.AdresaPobytu == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.AdresaPobytu.stav, stavSpecified = data.AdresaPobytu == null ? false : data.AdresaPobytu.stavSpecified, zmenaCas = data.AdresaPobytu == null ? DateTime.MinValue : data.AdresaPobytu.zmenaCas, zmenaCasSpecified = data.AdresaPobytu == null ? false : data.AdresaPobytu.zmenaCasSpecified };
            naplnitAdresaPobytu(AdresaPobytu, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Doklady
            // Unlike citizenship, a null document list skips the block entirely, so naplnitDoklady
            // is not called and adds nothing to the list of findable attributes.
            if (data.Doklady != null)
            {
                DokladStavType2[] Doklady = new DokladStavType2[data.Doklady.Length];
                // The counter shared with the citizenship loop is reset so the documents are
                // written from index 0.
                i = 0;
                foreach (RobCtiHromadneAifo2.DokladStavType item in data.Doklady)
                {
                    // Null elements become a document with null Cislo and Druh and stav
                    // nedefinovany; PlatnostDo is copied only when PlatnostDoSpecified is true,
                    // otherwise it is MinValue.
                    DokladStavType2 novyDoklad = new DokladStavType2 { Cislo = item == null ? null : item.Cislo, Druh = item == null ? null : item.Druh, PlatnostDo = item != null && item.PlatnostDoSpecified ? item.PlatnostDo : DateTime.MinValue, stav = item == null ? RobCtiHromadneAifo2.StavType.nedefinovany : item.stav, stavSpecified = item == null ? false : item.stavSpecified, zmenaCas = item == null ? DateTime.MinValue : item.zmenaCas, zmenaCasSpecified = item == null ? false : item.zmenaCasSpecified };
                    Doklady[i] = novyDoklad;
                    i++;
                }
                naplnitDoklady(Doklady, autorizacniToken, ref seznamDohledatelnychAtributu);
            }

            #endregion
            #region RodnePrijmeni
            // Birth surname follows the same null defaults as the name block.
            RodnePrijmeniStavType RodnePrijmeni = new RodnePrijmeniStavType { Value = data.RodnePrijmeni == null ? null : data.RodnePrijmeni.Value, stav = data.RodnePrijmeni == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.RodnePrijmeni.stav, stavSpecified = data.RodnePrijmeni == null ? false : data.RodnePrijmeni.stavSpecified, zmenaCas = data.RodnePrijmeni == null ? DateTime.MinValue : data.RodnePrijmeni.zmenaCas, zmenaCasSpecified = data.RodnePrijmeni == null ? false : data.RodnePrijmeni.zmenaCasSpecified };
            naplnitRodnePrijmeni(RodnePrijmeni, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Pohlavi
            // A missing sex gives Value muz with stav nedefinovany and stavSpecified false, so
            // absence shows only in stav and the Specified flags, not in Value.
            PohlaviStavType Pohlavi = new PohlaviStavType { Value = data.Pohlavi == null ? RobCtiHromadneAifo2.PohlaviType.muz : data.Pohlavi.Value, stav = data.Pohlavi == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.Pohlavi.stav, stavSpecified = data.Pohlavi == null ? false : data.Pohlavi.stavSpecified, zmenaCas = data.Pohlavi == null ? DateTime.MinValue : data.Pohlavi.zmenaCas, zmenaCasSpecified = data.Pohlavi == null ? false : data.Pohlavi.zmenaCasSpecified };
            naplnitPohlavi(Pohlavi, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Email
            // Email and telephone below use the same null defaults as the name block, Value null
            // when missing.
            EmailStavType Email = new EmailStavType { Value = data.Email == null ? null : data.Email.Value, stav = data.Email == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.Email.stav, stavSpecified = data.Email == null ? false : data.Email.stavSpecified, zmenaCas = data.Email == null ? DateTime.MinValue : data.Email.zmenaCas, zmenaCasSpecified = data.Email == null ? false : data.Email.zmenaCasSpecified };
            naplnitEmail(Email, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Telefon
            TelefonStavType Telefon = new TelefonStavType { Value = data.Telefon == null ? null : data.Telefon.Value, stav = data.Telefon == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.Telefon.stav, stavSpecified = data.Telefon == null ? false : data.Telefon.stavSpecified, zmenaCas = data.Telefon == null ? DateTime.MinValue : data.Telefon.zmenaCas, zmenaCasSpecified = data.Telefon == null ? false : data.Telefon.zmenaCasSpecified };
            naplnitTelefon(Telefon, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region RodinnyStavPartnerstvi
            // A missing marital status gives Value SVOBODNYSVOBODNA; as with sex, only stav and
            // the Specified flags mark it as absent.
            RodinnyStavPartnerstviStavType RodinnyStavPartnerstvi = new RodinnyStavPartnerstviStavType { Value = data.RodinnyStavPartnerstvi == null ? RobCtiHromadneAifo2.RodinnyStavPartnerstviType.SVOBODNYSVOBODNA : data.RodinnyStavPartnerstvi.Value, stav = data.RodinnyStavPartnerstvi == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.RodinnyStavPartnerstvi.stav, stavSpecified = data.RodinnyStavPartnerstvi == null ? false : data.RodinnyStavPartnerstvi.stavSpecified, zmenaCas = data.RodinnyStavPartnerstvi == null ? DateTime.MinValue : data.RodinnyStavPartnerstvi.zmenaCas, zmenaCasSpecified = data.RodinnyStavPartnerstvi == null ? false : data.RodinnyStavPartnerstvi.zmenaCasSpecified };
            naplnitRodinnyStavPartnerstvi(RodinnyStavPartnerstvi, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region OmezeniSvepravnosti
            // A missing legal capacity restriction gives Value ne with stav nedefinovany.
            OmezeniSvepravnostiStavType OmezeniSvepravnosti = new OmezeniSvepravnostiStavType { Value = data.OmezeniSvepravnosti == null ? RobCtiHromadneAifo2.OmezeniSvepravnostiType.ne : data.OmezeniSvepravnosti.Value, stav = data.OmezeniSvepravnosti == null ? RobCtiHromadneAifo2.StavType.nedefinovany : data.OmezeniSvepravnosti.stav, stavSpecified = data.OmezeniSvepravnosti == null ? false : data.OmezeniSvepravnosti.stavSpecified, zmenaCas = data.OmezeniSvepravnosti == null ? DateTime.MinValue : data.OmezeniSvepravnosti.zmenaCas, zmenaCasSpecified = data.OmezeniSvepravnosti == null ? false : data.OmezeniSvepravnosti.zmenaCasSpecified };
            naplnitOmezeniSvepravnosti(OmezeniSvepravnosti, autorizacniToken, ref seznamDohledatelnychAtributu);
            #endregion
            #region Certifikaty
            // As with documents, a null certificate list means naplnitCertifikaty is not called at
            // all.
            if (data.Certifikaty != null)
            {
                CertifikatStavType[] Certifikaty = new CertifikatStavType[data.Certifikaty.Length];
                i = 0;
                foreach (RobCtiHromadneAifo2.CertifikatStavType item in data.Certifikaty)
                {
                    // The serial number comes from item.Item and is 0 for a null element;
                    // OdvolanoOd is copied only when OdvolanoOdSpecified is true, otherwise
                    // MinValue, while PlatnostDo is copied without checking a Specified flag.
                    CertifikatStavType novyCertifikat = new CertifikatStavType { SerioveCislo = item == null ? 0 : item.Item, Vydavatel = item == null ? null : item.Vydavatel, PlatnostDo = item == null ? DateTime.MinValue : item.PlatnostDo, OdvolanoOd = item == null || !item.OdvolanoOdSpecified ? DateTime.MinValue : item.OdvolanoOd, stav = item == null ? RobCtiHromadneAifo2.StavType.nedefinovany : item.stav, stavSpecified = item == null ? false : item.stavSpecified, zmenaCas = item == null ? DateTime.MinValue : item.zmenaCas, zmenaCasSpecified = item == null ? false : item.zmenaCasSpecified };
                    Certifikaty[i] = novyCertifikat;
                    i++;
                }
                naplnitCertifikaty(Certifikaty, autorizacniToken, ref seznamDohledatelnychAtributu);
            }
            #endregion

            #region jen fake pro log
            // Still MinValue means no step above set a real update time; null then stands for no
            // known update instead of the year-1 sentinel.
            if (DatumAktualizace == DateTime.MinValue)
            {
                DatumAktualizace = null;
            }
            #endregion

            // Runs after all helpers so the log receives the final findable list; because the list
            // is passed by ref, a helper that assigned a new list would be the one logged here.
            Common.zapisZakonnyLog(autorizacniToken, prihlasovaciToken, seznamDohledatelnychAtributu);
        }


    }
    

}
