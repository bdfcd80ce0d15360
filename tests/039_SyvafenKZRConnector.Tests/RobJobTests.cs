using System;
using System.IO;
using System.Reflection;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.Stubs.Iszr;
using Syvafen.KZR.Tests;
using Xunit;
using Rob = Syvafen.KZR.ISZR.RobCtiAifo;
using Rob2 = Syvafen.KZR.ISZR.RobCtiAifo2;
using Udaje = Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using Udaje2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;

namespace Syvafen.KZR.Connector.Tests
{
    public class RobJobTests
    {
        private static readonly Guid Novak = new Guid(Convert.FromBase64String("AQIDBAUGBwgJCgsMDQ4PEA=="));

        // The ISZR stand-in on a random port, holding one person with no residence.
        private static IszrStub Brana(out string url)
        {
            return IszrNahrada.Spustit(out url, ("osoby.txt", "AQIDBAUGBwgJCgsMDQ4PEA==;Jan;Novák;1980-05-17\n"));
        }

        private static MethodInfo Naplneni(string nazev, params Type[] typy)
        {
            return typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true).GetMethod(nazev, BindingFlags.NonPublic | BindingFlags.Static, null, typy, null);
        }

        [Fact]
        public void PersonFoundByDataAtTheGatewayIsMappedIntoThePersonWithItsGlobalAifo()
        {
            using (Brana(out string url))
            {
                Udaje2.IszrRobCtiPodleUdaju2Service service = new Udaje2.IszrRobCtiPodleUdaju2Service { Url = url + "E278" };
                Udaje2.RobCtiPodleUdaju2ResponseType odpoved = service.IszrRobCtiPodleUdaju2(new Udaje2.RobCtiPodleUdaju2Type
                {
                    Zadost = new Udaje2.RobCtiPodleUdaju2TypeZadost { RobCtiPodleUdaju2Data = new Udaje2.RobCtiPodleUdaju2DataType { Jmeno = "Jan", Prijmeni = "Novák" } }
                });
                Udaje2.RobCtiPodleUdajuDataResponseTypeOsoba osoba = odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba[0];

                RobNetOsoba robNetOsoba = new RobNetOsoba();
                Naplneni("naplneniAtributuRobNetOsobaPodleUdaju2", typeof(Udaje2.RobCtiPodleUdaju2ResponseType), typeof(RobNetOsoba), typeof(Udaje2.RobCtiPodleUdajuDataResponseTypeOsoba),
                        typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool))
                    .Invoke(null, new object[] { odpoved, robNetOsoba, osoba, new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), false, new PrihlasovaciToken(1), false });

                Assert.Equal(Novak, robNetOsoba.Aifo);
                Assert.Equal("Jan", robNetOsoba.Jmeno);
                Assert.Equal("Novák", robNetOsoba.Prijmeni);
                Assert.Equal(new DateTime(1980, 5, 17), robNetOsoba.NarozeniDatum);
                // The register holds no residence for this person: no address, and the state says so.
                Assert.Null(robNetOsoba.TrvalyPobytObj);
                Assert.Equal("Nejsou data", robNetOsoba.TrvalyPobytStav);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, robNetOsoba.DatumOvereni);
            }
        }

        [Fact]
        public void PersonFoundByDataInTheFirstVersionIsMappedIntoThePersonWithItsGlobalAifo()
        {
            using (Brana(out string url))
            {
                Udaje.IszrRobCtiPodleUdajuService service = new Udaje.IszrRobCtiPodleUdajuService { Url = url + "E05" };
                Udaje.RobCtiPodleUdajuResponseType odpoved = service.IszrRobCtiPodleUdaju(new Udaje.RobCtiPodleUdajuType
                {
                    Zadost = new Udaje.RobCtiPodleUdajuTypeZadost { RobCtiPodleUdajuData = new Udaje.RobCtiPodleUdajuDataType { Jmeno = "Jan", Prijmeni = "Novák" } }
                });
                Udaje.RobCtiPodleUdajuDataResponseTypeOsoba osoba = odpoved.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba[0];

                RobNetOsoba robNetOsoba = new RobNetOsoba();
                Naplneni("naplneniAtributuRobNetOsobaPodleUdaju", typeof(Udaje.RobCtiPodleUdajuResponseType), typeof(RobNetOsoba), typeof(Udaje.RobCtiPodleUdajuDataResponseTypeOsoba),
                        typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool))
                    .Invoke(null, new object[] { odpoved, robNetOsoba, osoba, new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), true, new PrihlasovaciToken(1), false });

                Assert.Equal(Novak, robNetOsoba.Aifo);
                Assert.Equal("Novák", robNetOsoba.Prijmeni);
                Assert.Equal(new DateTime(1980, 5, 17), robNetOsoba.NarozeniDatum);
                Assert.Null(robNetOsoba.TrvalyPobytObj);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, robNetOsoba.DatumOvereni);
            }
        }

        [Fact]
        public void PersonReadByAifoInTheFirstVersionKeepsADeliveryAddressOfNoStatedType()
        {
            Rob.RobCtiAifoDataResponseType odpoved = new Rob.RobCtiAifoDataResponseType
            {
                Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = "Jan" },
                DorucovaciAdresa = new Rob.DorucovaciAdresaStavType { AdresaOstatni = "Dlouhá 12, Horní Lhota" }
            };

            RobNetOsoba robNetOsoba = new RobNetOsoba();
            Naplneni("naplneniAtributuRobNetOsobaCtiAifo", typeof(Guid), typeof(RobNetOsoba), typeof(Rob.RobCtiAifoDataResponseType), typeof(DateTime),
                    typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool))
                .Invoke(null, new object[] { Novak, robNetOsoba, odpoved, DateTime.Now, new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), false, new PrihlasovaciToken(1), false });

            Assert.Equal(Novak, robNetOsoba.Aifo);
            Assert.Equal("Jan", robNetOsoba.Jmeno);
            Assert.Equal("OK", robNetOsoba.DorucovaciAdresaStav);
            Assert.Equal("Dlouhá 12, Horní Lhota", robNetOsoba.DorucovaciAdresaText);
        }

        [Fact]
        public void PersonReadByAifoInTheSecondVersionIsMappedIntoThePerson()
        {
            using (Brana(out string url))
            {
                Rob2.IszrRobCtiAifo2Service service = new Rob2.IszrRobCtiAifo2Service { Url = url + "E276" };
                Rob2.RobCtiAifo2ResponseType odpoved = service.IszrRobCtiAifo2(new Rob2.RobCtiAifo2Type
                {
                    MapaAifo = new Rob2.MapaAifoType { Items = new[] { new Rob2.PrevodAifoType { LokalniAifo = new Rob2.LokalniAifoType { Value = 1 }, GlobalniAifo = Novak.ToByteArray() } } },
                    Zadost = new Rob2.RobCtiAifo2TypeZadost { RobCtiAifo2Data = new Rob2.RobCtiAifoDataType { Aifo = new Rob2.LokalniAifoType { Value = 1 } } }
                });

                // RobCtiAIFO2 maps the answer when both its status and the register's status are OK.
                Assert.Equal(Rob2.VysledekKodType.Success, odpoved.OdpovedInfo.Status.VysledekKod);
                Assert.Equal(Rob2.VysledekKodType.Success, odpoved.RobOdpoved.RobCtiAifo2DataResponse.RobAplikacniStatus.VysledekRobKodType);
                RobNetOsoba robNetOsoba = new RobNetOsoba();
                Naplneni("naplneniAtributuRobNetOsobaCtiAifo2", typeof(Guid), typeof(RobNetOsoba), typeof(Rob2.RobCtiAifoDataResponseType), typeof(DateTime),
                        typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool))
                    .Invoke(null, new object[] { Novak, robNetOsoba, odpoved.RobOdpoved.RobCtiAifo2DataResponse, odpoved.OdpovedInfo.CasOdpovedi,
                        new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), true, new PrihlasovaciToken(1), false });

                Assert.Equal(Novak, robNetOsoba.Aifo);
                Assert.Equal("Jan", robNetOsoba.Jmeno);
                Assert.Equal(new DateTime(1980, 5, 17), robNetOsoba.NarozeniDatum);
                Assert.Equal("Nejsou data", robNetOsoba.TrvalyPobytStav);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, robNetOsoba.DatumOvereni);
            }
        }
    }
}
