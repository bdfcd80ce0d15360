using System;
using System.IO;
using System.Reflection;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.Stubs.Iszr;
using Xunit;
using Udaje2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;

namespace Syvafen.KZR.Connector.Tests
{
    public class RobJobTests
    {
        [Fact]
        public void PersonFoundByDataAtTheGatewayIsMappedIntoThePersonWithItsGlobalAifo()
        {
            string dir = Path.Combine(Path.GetTempPath(), "rob-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            File.WriteAllText(Path.Combine(dir, "osoby.txt"), "AQIDBAUGBwgJCgsMDQ4PEA==;Jan;Novák;1980-05-17\n");
            int port = 26000 + new Random().Next(1000);
            using (IszrStub stub = new IszrStub("http://127.0.0.1:" + port + "/", Path.Combine(dir, "rozhrani.txt")))
            {
                stub.Start();
                Udaje2.IszrRobCtiPodleUdaju2Service service = new Udaje2.IszrRobCtiPodleUdaju2Service { Url = "http://127.0.0.1:" + port + "/E278" };
                Udaje2.RobCtiPodleUdaju2ResponseType odpoved = service.IszrRobCtiPodleUdaju2(new Udaje2.RobCtiPodleUdaju2Type
                {
                    Zadost = new Udaje2.RobCtiPodleUdaju2TypeZadost { RobCtiPodleUdaju2Data = new Udaje2.RobCtiPodleUdaju2DataType { Jmeno = "Jan", Prijmeni = "Novák" } }
                });
                Udaje2.RobCtiPodleUdajuDataResponseTypeOsoba osoba = odpoved.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba[0];

                RobNetOsoba robNetOsoba = new RobNetOsoba();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuRobNetOsobaPodleUdaju2", BindingFlags.NonPublic | BindingFlags.Static)
                    .Invoke(null, new object[] { odpoved, robNetOsoba, osoba, new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), false, new PrihlasovaciToken(1), false });

                Assert.Equal(new Guid(Convert.FromBase64String("AQIDBAUGBwgJCgsMDQ4PEA==")), robNetOsoba.Aifo);
                Assert.Equal("Jan", robNetOsoba.Jmeno);
                Assert.Equal("Novák", robNetOsoba.Prijmeni);
                Assert.Equal(new DateTime(1980, 5, 17), robNetOsoba.NarozeniDatum);
                // The register holds no residence for this person: no address, and the state says so.
                Assert.Null(robNetOsoba.TrvalyPobytObj);
                Assert.Equal("Nejsou data", robNetOsoba.TrvalyPobytStav);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, robNetOsoba.DatumOvereni);
            }
        }
    }
}
