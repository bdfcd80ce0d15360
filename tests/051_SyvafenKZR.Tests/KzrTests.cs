using System;
using System.IO;
using System.Text;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.Stubs.Iszr;
using Xunit;
using Rob = Syvafen.KZR.ISZR.RobCtiAifo;
using Ros = Syvafen.KZR.ISZR.RosCtiSeznamIco2;

namespace Syvafen.KZR.Tests
{
    public class RobCtiAifoTests
    {
        private static Rob.RobCtiAifoType Zadost(byte[] aifo)
        {
            return new Rob.RobCtiAifoType
            {
                ZadostInfo = new Rob.ZadostInfoType { AgendaZadostId = "5b1e" },
                MapaAifo = new Rob.MapaAifoType { Items = new[] { new Rob.PrevodAifoType { LokalniAifo = new Rob.LokalniAifoType { Value = 2 }, GlobalniAifo = aifo } } },
                Zadost = new Rob.RobCtiAifoTypeZadost { RobCtiAifoData = new Rob.RobCtiAifoDataType { Aifo = new Rob.LokalniAifoType { Value = 2 } } }
            };
        }

        [Fact]
        public void PersonIsReadByAifoAndAGatewayErrorIsDescribedForTheLog()
        {
            using (IszrNahrada.Spustit(out string url, ("osoby.txt", "AQIDBAUGBwgJCgsMDQ4PEA==;Jan;Novák\n")))
            {
                Rob.IszrRobCtiAifoService service = new Rob.IszrRobCtiAifoService { Url = url + "E276" };

                Rob.RobCtiAifoResponseType nalezena = service.IszrRobCtiAifo(Zadost(Convert.FromBase64String("AQIDBAUGBwgJCgsMDQ4PEA==")));
                Assert.Equal("5b1e", nalezena.OdpovedInfo.AgendaZadostId);
                Assert.Equal("Novák", nalezena.RobOdpoved.RobCtiAifoDataResponse.Prijmeni.Value);
                StringBuilder bezChyby = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(nalezena.OdpovedInfo, ref bezChyby);
                Assert.Equal("", bezChyby.ToString());

                Rob.RobCtiAifoResponseType chyba = service.IszrRobCtiAifo(Zadost(new byte[] { 9, 9 }));
                Assert.Equal(Rob.VysledekKodType.CHYBA, chyba.OdpovedInfo.Status.VysledekKod);
                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(chyba.OdpovedInfo, ref popis);
                Assert.Contains("Původce zprávy: ROB", popis.ToString());
                Assert.Contains("AIFONEEXISTUJE - AIFO 2 v registru není.", popis.ToString());
            }
        }
    }

    public class RosCtiIcoTests
    {
        [Fact]
        public void CompaniesAreReadByIcoListAndUnknownIcosAreListedAsNotFound()
        {
            using (IszrNahrada.Spustit(out string url, ("firmy.txt", "25596641;Vodárna Horní Lhota a.s.;121\n")))
            {
                Ros.IszrRosCtiSeznamIco2Service service = new Ros.IszrRosCtiSeznamIco2Service { Url = url + "E21" };
                Ros.RosCtiSeznamIco2Type zadost = new Ros.RosCtiSeznamIco2Type
                {
                    Zadost = new Ros.RosCtiSeznamIco2TypeZadost { RosCtiSeznamIco2Data = new Ros.RosCtiSeznamIco2DataType { Ico = new[] { 25596641, 1 } } }
                };

                Ros.RosCtiSeznamIco2DataResponseType data = service.IszrRosCtiSeznamIco2(zadost).RosOdpoved.RosCtiSeznamIco2DataResponse;

                Ros.PravnickaOsobaResponse2Type firma = Assert.IsType<Ros.PravnickaOsobaResponse2Type>(Assert.Single(data.NalezeneOsoby.Items));
                Assert.Equal("Vodárna Horní Lhota a.s.", firma.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.Value);
                Assert.Equal(121, firma.PravniForma.KodPravniFormy);
                Assert.Equal("1", Assert.Single(data.NenalezenaIco).Ico);
            }
        }

        [Fact]
        public void CompanyByIcoNeedsASignedInAisAndAnIco()
        {
            PrihlasovaciToken neprihlaseny = new PrihlasovaciToken(11);
            AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROS, "A121", "CR1", "kontrola") { StavAutorizace = enStavAutorizace.OK };
            InvalidOperationException odmitnuto = Assert.Throws<InvalidOperationException>(() => ZpracovaniRosCtiIco.PosliZadost(neprihlaseny, autorizace, 25596641));
            Assert.Contains("není úspěšně přihlášen", odmitnuto.Message);

            PrihlasovaciToken prihlaseny = new PrihlasovaciToken(11) { StavAutentizace = enStavAutentizace.UspesnePrihlaseni };
            Assert.Throws<ArgumentNullException>(() => ZpracovaniRosCtiIco.PosliZadost(prihlaseny, autorizace, 0));
        }
    }
}

namespace Syvafen.KZR.Tests
{
    public class IszrProxyTests
    {
        // Each ISZR service's proxy builds one XmlSerializer over all its request and reply types when it is
        // created; two types of one XML name in that graph make the service unusable.
        [Fact]
        public void EveryIszrServiceProxyCanBeCreated()
        {
            foreach (Type proxy in typeof(ZpracovaniCommon).Assembly.GetTypes())
                if (proxy.IsSubclassOf(typeof(System.Web.Services.Protocols.SoapHttpClientProtocol)))
                    Assert.NotNull(Activator.CreateInstance(proxy));
        }
    }
}
