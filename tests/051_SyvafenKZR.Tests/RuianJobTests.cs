using System;
using System.Data;
using System.IO;
using System.Reflection;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.ISZR;
using Syvafen.Stubs.Iszr;
using Xunit;
using Dat = Syvafen.KZR.ISZR.RuianSouboryDat;
using Zmen = Syvafen.KZR.ISZR.RuianSouboryZmen;

namespace Syvafen.KZR.Tests
{
    public class RuianJobTests
    {
        private static IszrStub Stub(out string url)
        {
            return IszrNahrada.Spustit(out url,
                ("soubory_ruian.txt", "ST_UKSH;2026-11-30;20261130_ST_UKSH.xml.zip\nST_ZZSZ;2026-12-12;20261212_ST_ZZSZ.xml.zip\n"));
        }

        // The scheduler's step (ZpracovaniNotifikaci.NactiSouboryRuian) asks for change files from the date of the last
        // loaded file, as ZpracovaniRuianSouboryZmen sends it, and lets its step fail on any answer but OK.
        [Fact]
        public void ChangeFilesAreOfferedFromTheLastLoadedDateAndNoneLaterFailsTheSchedulerStep()
        {
            string url;
            using (Stub(out url))
            {
                Zmen.IszrRuianSouboryZmenService service = new Zmen.IszrRuianSouboryZmenService { Url = url + "E39" };
                Func<DateTime, Zmen.RuianSouboryZmenResponseType> zmenyOd = od => service.IszrRuianSouboryZmen(new Zmen.RuianSouboryZmenType
                {
                    Zadost = new Zmen.RuianSouboryZmenTypeZadost
                    {
                        RuianSouboryZmenData = new Zmen.SouboryZmenDotazType { TypVymennehoFormatu = Zmen.TypVymennehoFormatuType.ST_ZZSZ, DatumOd = od }
                    }
                });
                MethodInfo overOdpoved = typeof(ZpracovaniNotifikaci).GetMethod("OverOdpoved", BindingFlags.NonPublic | BindingFlags.Static);

                Zmen.RuianSouboryZmenResponseType nove = zmenyOd(new DateTime(2026, 12, 12));
                Assert.Equal(Zmen.VysledekKodType.OK, nove.OdpovedInfo.Status.VysledekKod);
                overOdpoved.Invoke(null, new object[] { nove.OdpovedInfo });

                Zmen.RuianSouboryZmenResponseType zadne = zmenyOd(new DateTime(2026, 12, 13));
                TargetInvocationException chyba = Assert.Throws<TargetInvocationException>(() => overOdpoved.Invoke(null, new object[] { zadne.OdpovedInfo }));
                Assert.Equal("ISZR: CHYBA Soubory změn ST_ZZSZ od 13.12.2026 nejsou k dispozici.", chyba.InnerException.Message);
            }
        }

        [Fact]
        public void DataFilesAreOfferedByExchangeFormatAndAFormatNotHeldIsNotFound()
        {
            string url;
            using (Stub(out url))
            {
                Dat.IszrRuianSouboryDatService service = new Dat.IszrRuianSouboryDatService { Url = url + "E40" };
                Func<Dat.TypVymennehoFormatuType, Dat.StatusType> soubory = typ => service.IszrRuianSouboryDat(new Dat.RuianSouboryDatType
                {
                    Zadost = new Dat.RuianSouboryDatTypeZadost { RuianSouboryDatData = new Dat.SouboryDatDotazType { TypVymennehoFormatu = typ } }
                }).OdpovedInfo.Status;

                Assert.Equal(Dat.VysledekKodType.OK, soubory(Dat.TypVymennehoFormatuType.ST_UKSH).VysledekKod);
                Dat.StatusType chyba = soubory(Dat.TypVymennehoFormatuType.ST_UVOH);
                Assert.Equal(Dat.VysledekKodType.CHYBA, chyba.VysledekKod);
                Dat.StatusTypeVysledekDetail detail = Assert.Single(chyba.VysledekDetail);
                Assert.Equal(Dat.VysledekSubKodType.NENALEZENO, detail.VysledekSubKod);
                Assert.Equal(Dat.SystemTypeRegistr.RUIAN, detail.Puvodce.Item);
            }
        }

        [Fact]
        public void AddressSearchNeedsAMunicipalityAndNumbersWithinTheirRanges()
        {
            PrihlasovaciToken prihlaseny = new PrihlasovaciToken(11) { StavAutentizace = enStavAutentizace.UspesnePrihlaseni };
            AutorizacniToken autorizace = new AutorizacniToken(enRegistr.RUIAN, "A121", "CR1", "kontrola") { StavAutorizace = enStavAutorizace.OK };
            Assert.Equal("obec", Assert.Throws<ArgumentNullException>(() =>
                ZpracovaniVyhledejPrvekAdresniMisto2.Poslizadost(prihlaseny, autorizace, " ", null, "Horní náměstí", 583, null, null, null, null, null, null)).ParamName);
            Assert.Equal("typCisloDomovni", Assert.Throws<ArgumentOutOfRangeException>(() =>
                ZpracovaniVyhledejPrvekAdresniMisto2.Poslizadost(prihlaseny, autorizace, "Olomouc", null, null, 583, (EnTypCislaDomovniho)4, null, null, null, null, null)).ParamName);
            Assert.Equal("cisloDomovni", Assert.Throws<ArgumentOutOfRangeException>(() =>
                ZpracovaniVyhledejPrvekAdresniMisto2.Poslizadost(prihlaseny, autorizace, "Olomouc", null, null, 10000, null, null, null, null, null, null)).ParamName);
        }

        // RnParcela fills its soil-quality parts from the rows of kzr_rn_bonit_dily_parcel; parcel ids run past the int range.
        [Fact]
        public void SoilQualityPartKeepsAParcelIdBeyondTheIntegerRange()
        {
            DataTable dily = new DataTable();
            foreach (string sloupec in new[] { "parcela_id", "bpej_kod", "vymera", "id_trans_ruian", "rizeni_id" })
            {
                dily.Columns.Add(sloupec, typeof(decimal));
            }
            dily.Rows.Add(2815641101m, 50800m, DBNull.Value, 4217953m, DBNull.Value);

            RnBonitDilyParcel dil = new RnBonitDilyParcel(dily.Rows[0]);
            Assert.Equal(2815641101m, dil.ParcelaId);
        }
    }
}
