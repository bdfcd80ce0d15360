using System;
using System.Reflection;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Tests;
using Xunit;
using Rob2 = Syvafen.KZR.ISZR.RobCtiAifo2;
using Ros = Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using Ruian = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2;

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

        [Fact]
        public void AFailedListQueryReachesTheClientWithItsErrorStatus()
        {
            IFactory client;
            using (Host(out client))
            {
                PrihlasovaciToken token = new PrihlasovaciToken(1);

                // A search without a filter is refused before any lookup; the client reads the refusal.
                RuianNetUliceSeznam ulice = client.RuianVyhledejPrvekUlice(token, "A1", "CR1", "ucel", false, null);
                Assert.Equal(enStav.ChybaVstupnichParametru, ulice.Status.Stav);
                Assert.Equal("Filtr ulice nesmí být null", ulice.Status.PopisStavu);
                RuianNetCastObceSeznam castiObce = client.RuianVyhledejPrvekCastObce(token, "A1", "CR1", "ucel", false, null);
                Assert.Equal(enStav.ChybaVstupnichParametru, castiObce.Status.Stav);

                // The local store cannot be read here: the list of invalidated AIFOs carries the error.
                RobHistorickeAifoSeznam neplatna = client.RobCtiSeznamNeplatneAifo(token, 7209, "A1", new DateTime(2026, 1, 1), null);
                Assert.Equal(enStav.ChybaObecna, neplatna.Status.Stav);
                Assert.Empty(neplatna.Seznam);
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

        [Fact]
        public void AddressPointReadFromTheGatewayIsMappedIntoTheAddress()
        {
            using (IszrNahrada.Spustit(out string url, ("adresy.txt", "21698082;Olomouc;Olomouc;Olomouc;Horní náměstí;583;;77900\n")))
            {
                Ruian.IszrRuianCtiPrvekAdresniMisto2Service service = new Ruian.IszrRuianCtiPrvekAdresniMisto2Service { Url = url + "E84" };
                Ruian.RuianCtiPrvekAdresniMisto2ResponseType odpoved = service.IszrRuianCtiPrvekAdresniMisto2(new Ruian.RuianCtiPrvekAdresniMisto2Type
                {
                    Zadost = new Ruian.RuianCtiPrvekAdresniMisto2TypeZadost { RuianCtiPrvekAdresniMisto2Data = new Ruian.CtiAdresniMistoDotazType { Kod = 21698082 } }
                });
                Assert.Equal(Ruian.VysledekKodType.BEZ_CHYB, odpoved.OdpovedInfo.Status.VysledekKod);

                RuianNetAdresa adresa = new RuianNetAdresa();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuRuianNetAdresa", BindingFlags.NonPublic | BindingFlags.Static, null,
                        new[] { typeof(Ruian.RuianCtiPrvekAdresniMisto2ResponseType), typeof(RuianNetAdresa), typeof(bool) }, null)
                    .Invoke(null, new object[] { odpoved, adresa, false });

                Assert.Equal(21698082, adresa.AdresniMistoKod);
                Assert.Equal("Horní náměstí", adresa.UliceNazev);
                Assert.Equal("Olomouc", adresa.ObecNazev);
                Assert.Equal((short)583, adresa.CisloDomovni);
                Assert.Equal(77900, adresa.PSC);
                Assert.Null(adresa.MOMCNazev);
            }
        }

        [Fact]
        public void CompanyReadFromTheGatewayIsMappedWithinTheGrantedAttributes()
        {
            using (IszrNahrada.Spustit(out string url, ("firmy.txt", "25596641;Vodárna Horní Lhota a.s.;121\n")))
            {
                Ros.IszrRosCtiSeznamIco2Service service = new Ros.IszrRosCtiSeznamIco2Service { Url = url + "E21" };
                Ros.RosCtiSeznamIco2ResponseType odpoved = service.IszrRosCtiSeznamIco2(new Ros.RosCtiSeznamIco2Type
                {
                    Zadost = new Ros.RosCtiSeznamIco2TypeZadost { RosCtiSeznamIco2Data = new Ros.RosCtiSeznamIco2DataType { Ico = new[] { 25596641 } } }
                });
                Ros.PravnickaOsobaResponse2Type firma = (Ros.PravnickaOsobaResponse2Type)odpoved.RosOdpoved.RosCtiSeznamIco2DataResponse.NalezeneOsoby.Items[0];

                // One statutory body, a company given by its ICO and its name with a text address.
                firma.StatutarniOrgany = new[] { new Ros.StatOrganZastupceResponseType { Items = new object[] { 25596641,
                    new Ros.NazevAdresaType { Nazev = "Vodárna Horní Lhota a.s.", Adresa = new Ros.AdresaType { Item = "Horní Lhota 1" } } } } };
                // The employee may see the ICO, the name, the legal form and the statutory bodies, not the legal status.
                AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROS, "A1", "CR1", "ucel")
                {
                    VycetAtributu = (int)(enOpravneniROS.Ico | enOpravneniROS.ObchodniNazev | enOpravneniROS.PravniForma | enOpravneniROS.StatutarniOrgany)
                };
                RosNetOsoba osoba = new RosNetOsoba();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuRosNetOsobaCtiIco", BindingFlags.NonPublic | BindingFlags.Static, null,
                        new[] { typeof(int), typeof(RosNetOsoba), typeof(Ros.PravnickaOsobaResponse2Type), typeof(Ros.RosCtiSeznamIco2ResponseType),
                            typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool) }, null)
                    .Invoke(null, new object[] { 25596641, osoba, firma, odpoved, autorizace, false, new PrihlasovaciToken(1), false });

                Assert.Equal(25596641, osoba.Ico);
                Assert.Equal(2, osoba.TypOsoby);
                Assert.Equal(121, osoba.PravniFormaKod);
                Assert.Equal("Vodárna Horní Lhota a.s.", Assert.Single(osoba.OsobaAgendyColObj).ObchodniNazev);
                Assert.Equal("Není oprávnění", osoba.PravniStavStav);
                RosNetStatutarniOrgan organ = Assert.Single(osoba.StatutarniOrganColObj);
                Assert.Equal(25596641, organ.StatutarniOrganIco);
                Assert.Equal("Horní Lhota 1", organ.AdresaText);
            }
        }
    }
}
