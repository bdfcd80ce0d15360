using System;
using System.Reflection;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;
using Xunit;
using Rob2 = Syvafen.KZR.ISZR.RobCtiAifo2;

namespace Syvafen.KZR.Connector.Tests
{
    public class KzrServiceTests
    {
        // The service as its host (examples/039_SyvafenKZRConnector) runs it: KZRService behind basicHttpBinding.
        private static ServiceHost Host(out IFactory client)
        {
            Uri address = new Uri("http://127.0.0.1:" + (21000 + new Random().Next(1000)) + "/KZR/KZRService");
            ServiceHost host = new ServiceHost(typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.KZRService", true), address);
            host.AddServiceEndpoint(typeof(IFactory), new BasicHttpBinding { MaxReceivedMessageSize = int.MaxValue }, "");
            host.Open();
            client = new ChannelFactory<IFactory>(new BasicHttpBinding { MaxReceivedMessageSize = int.MaxValue }, new EndpointAddress(address)).CreateChannel();
            return host;
        }

        [Fact]
        public void ServiceAnswersOverHttpAndAPersonQueryComesBackWithTheRightsCheckError()
        {
            IFactory client;
            using (Host(out client))
            {
                Assert.Equal("Syvafen.KZR.Connector", client.ServiceInfo().NazevKomponenty);

                // The rights of the signed-in employee are read from the IDM database first; here it
                // cannot be reached, and the failure comes back in the person's status, not as a fault.
                PrihlasovaciToken token = new PrihlasovaciToken(1);
                RobNetOsoba osoba = client.RobCtiAIFO2(token, "A1", "CR1", "ucel", "app", true, Guid.NewGuid(), enPriznakVyuziti.Vyuziti);

                Assert.Equal(enStav.ChybaObecna, osoba.Status.Stav);
                Assert.NotEmpty(osoba.Status.PopisStavu);
                Assert.Null(osoba.Jmeno);
            }
        }

        private static RobNetOsoba Naplnit(Rob2.RobCtiAifoDataResponseType odpoved, Guid aifo)
        {
            MethodInfo naplneni = typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                .GetMethod("naplneniAtributuRobNetOsobaCtiAifo2", BindingFlags.NonPublic | BindingFlags.Static);
            RobNetOsoba osoba = new RobNetOsoba();
            AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel");
            naplneni.Invoke(null, new object[] { aifo, osoba, odpoved, DateTime.Now, autorizace, false, new PrihlasovaciToken(1), false });
            return osoba;
        }

        [Fact]
        public void RegisterAnswerIsMappedIntoThePersonWithAStatusPerAttribute()
        {
            Guid aifo = Guid.NewGuid();
            DateTime zmena = new DateTime(2015, 3, 1);
            Rob2.RobCtiAifoDataResponseType odpoved = new Rob2.RobCtiAifoDataResponseType
            {
                Jmeno = new Syvafen.KZR.ISZR.JmenoStavType { Value = "Jan", zmenaCas = zmena, zmenaCasSpecified = true },
                Prijmeni = new Syvafen.KZR.ISZR.PrijmeniStavType { Value = "Novák", stav = Syvafen.IDM.ISZR.StavType.nespravny, stavSpecified = true },
                DorucovaciAdresa = new Rob2.DorucovaciAdresaStavType
                {
                    AdresaOstatni = "P.O. Box 12", typAdresy = Rob2.TypDorucovaciAdresyType.postovniPrihradka, typAdresySpecified = true
                }
            };

            RobNetOsoba osoba = Naplnit(odpoved, aifo);

            Assert.Equal(aifo, osoba.Aifo);
            Assert.Equal("OK", osoba.JmenoStav);
            Assert.Equal("Jan", osoba.Jmeno);
            // A value the register marks as incorrect is withheld.
            Assert.Equal("Není oprávnění", osoba.PrijmeniStav);
            Assert.Null(osoba.Prijmeni);
            Assert.Equal("P.O. Box 12", osoba.DorucovaciAdresaPostovniPrihradka);
            Assert.Null(osoba.DorucovaciAdresaText);
            Assert.Equal("Nejsou data", osoba.NarozeniDatumStav);
        }
    }
}
