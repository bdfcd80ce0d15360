using System;
using System.IO;
using System.Reflection;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Tests;
using Xunit;
using Udaje = Syvafen.KZR.ISZR.RosCtiPodleUdaju;
using Udaje2 = Syvafen.KZR.ISZR.RosCtiPodleUdaju2;
using Ico2 = Syvafen.KZR.ISZR.RosCtiSeznamIco2;

namespace Syvafen.KZR.Connector.Tests
{
    public class RosJobTests
    {
        [Fact]
        public void CompanyFoundByNameIsMappedWithinTheGrantedAttributes()
        {
            using (IszrNahrada.Spustit(out string url, ("firmy.txt", "25596641;Vodárna Horní Lhota a.s.;121;21698082\n27074358;Lhotecká pekárna s.r.o.;112;\n")))
            {
                Udaje2.IszrRosCtiPodleUdaju2Service service = new Udaje2.IszrRosCtiPodleUdaju2Service { Url = url + "E259" };
                Udaje2.RosCtiPodleUdaju2ResponseType odpoved = service.IszrRosCtiPodleUdaju2(new Udaje2.RosCtiPodleUdaju2Type
                {
                    Zadost = new Udaje2.RosCtiPodleUdaju2TypeZadost
                    {
                        RosCtiPodleUdaju2Data = new Udaje2.RosCtiPodleUdaju2DataType { OsobaAgendy = new Udaje2.OsobaAgendyFiltrType { NazevOsoby = "pekárna" } }
                    }
                });
                Udaje2.PravnickaOsobaStavResponse2Type firma = (Udaje2.PravnickaOsobaStavResponse2Type)Assert.Single(odpoved.RosOdpoved.RosCtiPodleUdaju2DataResponse.Items);

                // One statutory body, a company given by its ICO and its name with a text address.
                firma.StatutarniOrgany = new[] { new Udaje2.StatOrganZastupceStavResponseType { Items = new object[] { 25596641,
                    new Udaje.NazevAdresaType { Nazev = "Vodárna Horní Lhota a.s.", Adresa = new Udaje.AdresaType { Item = "Horní Lhota 1" } } } } };
                // The employee may see the ICO, the name, the legal form and the statutory bodies, not the seat nor the legal status.
                AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROS, "A1", "CR1", "ucel")
                {
                    VycetAtributu = (int)(enOpravneniROS.Ico | enOpravneniROS.ObchodniNazev | enOpravneniROS.PravniForma | enOpravneniROS.StatutarniOrgany)
                };
                RosNetOsoba osoba = new RosNetOsoba();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuRosNetOsobaPodleUdaju", BindingFlags.NonPublic | BindingFlags.Static, null,
                        new[] { typeof(RosNetOsoba), typeof(Udaje2.PravnickaOsobaStavResponse2Type), typeof(Udaje2.RosCtiPodleUdaju2ResponseType),
                            typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool) }, null)
                    .Invoke(null, new object[] { osoba, firma, odpoved, autorizace, true, new PrihlasovaciToken(1), false });

                Assert.Equal(27074358, osoba.Ico);
                Assert.Equal(2, osoba.TypOsoby);
                Assert.Equal(112, osoba.PravniFormaKod);
                RosNetOsobaAgendy agenda = Assert.Single(osoba.OsobaAgendyColObj);
                Assert.Equal("Lhotecká pekárna s.r.o.", agenda.ObchodniNazev);
                Assert.Equal("Není oprávnění", agenda.AdresaSidlaStav);
                Assert.Equal("Není oprávnění", osoba.PravniStavStav);
                RosNetStatutarniOrgan organ = Assert.Single(osoba.StatutarniOrganColObj);
                Assert.Equal(25596641, organ.StatutarniOrganIco);
                Assert.Equal("Horní Lhota 1", organ.AdresaText);
                Assert.Equal(odpoved.OdpovedInfo.CasOdpovedi, osoba.DatumOvereni);
            }
        }

        [Fact]
        public void StatutoryBodiesOfACompanyReadByIcoAreWithheldOnlyWhenNoneIsReadable()
        {
            // The ICO read (RosCtiICO) maps each company of its RosCtiSeznamIco2 reply this way.
            AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROS, "A1", "CR1", "ucel") { VycetAtributu = (int)enOpravneniROS.StatutarniOrgany };
            MethodInfo naplneni = typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                .GetMethod("naplneniAtributuRosNetOsobaCtiIco", BindingFlags.NonPublic | BindingFlags.Static, null,
                    new[] { typeof(int), typeof(RosNetOsoba), typeof(Ico2.PravnickaOsobaResponse2Type), typeof(Ico2.RosCtiSeznamIco2ResponseType),
                        typeof(AutorizacniToken), typeof(bool), typeof(PrihlasovaciToken), typeof(bool) }, null);
            Func<Ico2.StatOrganZastupceResponseType[], RosNetOsoba> naplnit = organy =>
            {
                RosNetOsoba firma = new RosNetOsoba();
                naplneni.Invoke(null, new object[] { 27074358, firma, new Ico2.PravnickaOsobaResponse2Type { Ico = 27074358, StatutarniOrgany = organy },
                    new Ico2.RosCtiSeznamIco2ResponseType { OdpovedInfo = new Ico2.OdpovedInfoType() }, autorizace, false, new PrihlasovaciToken(1), false });
                return firma;
            };

            // A readable body, then one the reply leaves empty: the readable one is shown.
            RosNetOsoba osoba = naplnit(new[] { new Ico2.StatOrganZastupceResponseType { Items = new object[] { 25596641 } }, null });
            Assert.Equal(25596641, Assert.Single(osoba.StatutarniOrganColObj).StatutarniOrganIco);
            Assert.Equal("OK", osoba.StatutarniOrganyStav);
            // No readable body: withheld.
            osoba = naplnit(new Ico2.StatOrganZastupceResponseType[] { null });
            Assert.Empty(osoba.StatutarniOrganColObj);
            Assert.Equal("Není oprávnění", osoba.StatutarniOrganyStav);
        }
    }
}
