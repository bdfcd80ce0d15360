using System;
using System.IO;
using System.Reflection;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.Stubs.Iszr;
using Syvafen.KZR.Tests;
using Xunit;
using Hledej = Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2;

namespace Syvafen.KZR.Connector.Tests
{
    public class RuianJobTests
    {
        // The search as ZpracovaniVyhledejPrvekAdresniMisto2.Poslizadost builds it from 039's address filter.
        private static Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType Vyhledej(Hledej.IszrRuianVyhledejPrvekAdresniMisto2Service service, string obec, string ulice, int cisloDomovni)
        {
            return service.IszrRuianVyhledejPrvekAdresniMisto2(new Hledej.RuianVyhledejPrvekAdresniMisto2Type
            {
                Zadost = new Hledej.RuianVyhledejPrvekAdresniMisto2TypeZadost
                {
                    RuianVyhledejPrvekAdresniMisto2Data = new Hledej.VyhledejAdresniMistoDotazType
                    {
                        Podminka = new Hledej.AdresniMistoPodminkaType
                        {
                            StavebniObjekt = new Hledej.StavebniObjektType { CastObce = new Hledej.CastObceType { Obec = new Hledej.ObecType { Nazev = obec } } },
                            Ulice = new Hledej.UliceType { Nazev = ulice },
                            CisloDomovni = cisloDomovni,
                            CisloDomovniSpecified = true
                        }
                    }
                }
            });
        }

        [Fact]
        public void AddressPointFoundByMunicipalityStreetAndNumberIsMappedAndAMissOnlyDescribesWhy()
        {
            using (IszrNahrada.Spustit(out string url, ("adresy.txt", "21698082;Olomouc;Olomouc;Olomouc;Horní náměstí;583;;77900;1;;;16361661\n" +
                "21698091;Olomouc;Olomouc;Olomouc;Horní náměstí;584;2;77900;1;a;;16361679\n" +
                "26032992;Olomouc;Hlubočky;Hrubá Voda;;584;;78361;2;;;26003431\n")))
            {
                Hledej.IszrRuianVyhledejPrvekAdresniMisto2Service service = new Hledej.IszrRuianVyhledejPrvekAdresniMisto2Service { Url = url + "E249a" };

                Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType odpoved = Vyhledej(service, "OLOMOUC", "Horní náměstí", 584);
                Assert.Equal(Hledej.VysledekKodType.BEZ_CHYB, odpoved.OdpovedInfo.Status.VysledekKod);
                Hledej.AdresniMistoType misto = Assert.Single(odpoved.RuianOdpoved.RuianVyhledejPrvekAdresniMisto2DataResponse.AdresniMista);

                RuianNetAdresa adresa = new RuianNetAdresa();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuRuianNetAdresa", BindingFlags.NonPublic | BindingFlags.Static, null,
                        new[] { typeof(Hledej.AdresniMistoType), typeof(RuianNetAdresa), typeof(DateTime), typeof(bool) }, null)
                    .Invoke(null, new object[] { misto, adresa, odpoved.OdpovedInfo.CasOdpovedi, false });

                Assert.Equal(21698091, adresa.AdresniMistoKod);
                Assert.Equal("Horní náměstí", adresa.UliceNazev);
                Assert.Equal("Olomouc", adresa.OkresNazev);
                Assert.Equal((short)584, adresa.CisloDomovni);
                Assert.Equal(EnTypCislaDomovniho.BudovaCP, adresa.TypCislaDomovniho);
                Assert.Equal((short)2, adresa.CisloOrientacniHodnota);
                Assert.Equal("a", adresa.CisloOrientacniPismeno);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, adresa.DatumOvereni);

                // 039 reads a miss from the status and the missing data, and describes it by the detail's code in 022's terms.
                Hledej.RuianVyhledejPrvekAdresniMisto2ResponseType nic = Vyhledej(service, "Olomouc", "Horní náměstí", 999);
                Assert.NotEqual(Hledej.VysledekKodType.BEZ_CHYB, nic.OdpovedInfo.Status.VysledekKod);
                Assert.Null(nic.RuianOdpoved);
                Hledej.StatusTypeVysledekDetail detail = Assert.Single(nic.OdpovedInfo.Status.VysledekDetail);
                Assert.Equal(Syvafen.IDM.ISZR.VysledekSubKodType.NENALEZENO, (Syvafen.IDM.ISZR.VysledekSubKodType)detail.VysledekSubKod);
                Assert.Contains("neexistuje", detail.VysledekPopis);
            }
        }
    }
}
