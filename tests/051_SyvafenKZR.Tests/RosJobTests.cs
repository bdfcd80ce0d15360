using System;
using System.IO;
using System.Text;
using Syvafen.Stubs.Iszr;
using Xunit;
using Ico2 = Syvafen.KZR.ISZR.RosCtiIco2;
using Udaje2 = Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using Zmeny = Syvafen.KZR.ISZR.RosCtiZmeny;

namespace Syvafen.KZR.Tests
{
    public class RosJobTests
    {
        // The ISZR stand-in on a random port, holding two companies and two ROS changes.
        private static IszrStub Brana(out string url)
        {
            return IszrNahrada.Spustit(out url,
                ("firmy.txt", "25596641;Vodárna Horní Lhota a.s.;121;21698082\n27074358;Lhotecká pekárna s.r.o.;112;\n"),
                ("zmenyros.txt", "1001;25596641\n1002;27074358\n"));
        }

        [Fact]
        public void CompanyIsReadByIcoAndAnUnknownIcoIsDescribedAsNotFound()
        {
            using (Brana(out string url))
            {
                Ico2.IszrRosCtiIco2Service service = new Ico2.IszrRosCtiIco2Service { Url = url + "E256" };
                Func<int, Ico2.RosCtiIco2ResponseType> cti = ico => service.IszrRosCtiIco2(new Ico2.RosCtiIco2Type
                {
                    ZadostInfo = new Ico2.ZadostInfoIszrType { AgendaZadostId = "7c1d" },
                    Zadost = new Ico2.RosCtiIco2TypeZadost { RosCtiIco2Data = new Ico2.RosCtiIco2DataType { Ico = ico } }
                });

                Ico2.RosCtiIco2ResponseType nalezena = cti(25596641);
                Assert.Equal(Syvafen.IDM.ISZR.VysledekKodType.OK, nalezena.OdpovedInfo.Status.VysledekKod);
                Assert.Equal("7c1d", nalezena.OdpovedInfo.AgendaZadostId);

                // The reply carries the shared status types, which the IDM status text describes.
                Ico2.RosCtiIco2ResponseType chyba = cti(1);
                Assert.Equal(Syvafen.IDM.ISZR.VysledekKodType.CHYBA, chyba.OdpovedInfo.Status.VysledekKod);
                StringBuilder popis = null;
                Syvafen.IDM.ISZR.ZpracovaniStatus.ZpracujOdpovedInfo(chyba.OdpovedInfo, ref popis);
                Assert.Contains("Původce zprávy: ROS", popis.ToString());
                Assert.Contains("NENALEZENO - IČO 1 v registru není.", popis.ToString());
            }
        }

        [Fact]
        public void CompaniesAreFoundByEveryGivenCriterionOrTheApplicationStatusWarns()
        {
            using (Brana(out string url))
            {
                Udaje2.IszrRosCtiPodleUdaju2Service service = new Udaje2.IszrRosCtiPodleUdaju2Service { Url = url + "E259" };

                // As ZpracovaniRosCtiPodleUdaju2.PosliZadost2 asks: a part of the name, the seats among address points.
                Udaje2.RosCtiPodleUdaju2Type zadost = new Udaje2.RosCtiPodleUdaju2Type
                {
                    SeznamIdAdres = new Udaje2.SeznamIdAdresType { AdresniMisto = new[] { new Udaje2.SeznamIdAdresTypeAdresniMisto { Value = 21698082 } } },
                    Zadost = new Udaje2.RosCtiPodleUdaju2TypeZadost
                    {
                        RosCtiPodleUdaju2Data = new Udaje2.RosCtiPodleUdaju2DataType { OsobaAgendy = new Udaje2.OsobaAgendyFiltrType { NazevOsoby = "lhot" } }
                    }
                };
                Udaje2.RosCtiPodleUdaju2DataResponseType data = service.IszrRosCtiPodleUdaju2(zadost).RosOdpoved.RosCtiPodleUdaju2DataResponse;
                Udaje2.PravnickaOsobaStavResponse2Type firma = Assert.IsType<Udaje2.PravnickaOsobaStavResponse2Type>(Assert.Single(data.Items));
                Assert.Equal(25596641, firma.Ico);
                Assert.Equal(21698082, firma.OsobaAgendy.AdresaSidla.Item);
                Assert.Equal(Udaje2.VysledekKodType.OK, data.AplikacniStatus.VysledekKod);

                // As PosliZadost asks by ICO; with a legal form that does not fit, nobody is found.
                zadost = new Udaje2.RosCtiPodleUdaju2Type
                {
                    Zadost = new Udaje2.RosCtiPodleUdaju2TypeZadost
                    {
                        RosCtiPodleUdaju2Data = new Udaje2.RosCtiPodleUdaju2DataType { Ico = 27074358, IcoSpecified = true }
                    }
                };
                Assert.Equal("Lhotecká pekárna s.r.o.", ((Udaje2.PravnickaOsobaStavResponse2Type)Assert.Single(service.IszrRosCtiPodleUdaju2(zadost).RosOdpoved.RosCtiPodleUdaju2DataResponse.Items)).OsobaAgendy.NazevOsoby.Value);
                zadost.Zadost.RosCtiPodleUdaju2Data.KodPravniFormy = 121;
                zadost.Zadost.RosCtiPodleUdaju2Data.KodPravniFormySpecified = true;
                Udaje2.RosCtiPodleUdaju2ResponseType nikdo = service.IszrRosCtiPodleUdaju2(zadost);
                Assert.Equal(Udaje2.VysledekKodType.OK, nikdo.OdpovedInfo.Status.VysledekKod);
                Assert.Null(nikdo.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items);
                Assert.Equal(Udaje2.VysledekKodType.VAROVANI, nikdo.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekKod);
                Assert.Equal(Udaje2.VysledekSubKodRosType.Item4, Assert.Single(nikdo.RosOdpoved.RosCtiPodleUdaju2DataResponse.AplikacniStatus.VysledekDetail).VysledekSubKod);
            }
        }

        [Fact]
        public void ChangesAreReadFromAKnownChangeOrATimeAndAnUnknownChangeIsAnError()
        {
            using (Brana(out string url))
            {
                Zmeny.IszrRosCtiZmenyService service = new Zmeny.IszrRosCtiZmenyService { Url = url + "E28" };
                // As ZpracovaniRosCtiZmeny.PosliZadost asks: from a change ID, or else from a time.
                Func<object, Zmeny.ItemsChoiceType, Zmeny.RosCtiZmenyResponseType> cti = (od, typ) => service.IszrRosCtiZmeny(new Zmeny.RosCtiZmenyType
                {
                    Zadost = new Zmeny.RosCtiZmenyTypeZadost
                    {
                        RosCtiZmenyData = new Zmeny.RosCtiZmenyDataType { TypZmeny = Zmeny.TypZmenyType.V, Items = new[] { od }, ItemsElementName = new[] { typ } }
                    }
                });

                Assert.Equal(Zmeny.VysledekKodType.OK, cti(1001L, Zmeny.ItemsChoiceType.IdZmeny).OdpovedInfo.Status.VysledekKod);
                Assert.Equal(Zmeny.VysledekKodType.OK, cti(DateTime.Today.AddDays(-1), Zmeny.ItemsChoiceType.CasZmenyOd).OdpovedInfo.Status.VysledekKod);

                Zmeny.StatusType chyba = cti(999L, Zmeny.ItemsChoiceType.IdZmeny).OdpovedInfo.Status;
                Assert.Equal(Zmeny.VysledekKodType.CHYBA, chyba.VysledekKod);
                Zmeny.StatusTypeVysledekDetail detail = Assert.Single(chyba.VysledekDetail);
                Assert.Equal(Zmeny.VysledekSubKodType.NENALEZENO, detail.VysledekSubKod);
                Assert.Equal("Změna 999 v registru není.", detail.VysledekPopis);
            }
        }
    }
}
