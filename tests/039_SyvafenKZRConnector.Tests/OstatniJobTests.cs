using System;
using System.IO;
using System.Reflection;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Tests;
using Xunit;
using Aifo2 = Syvafen.KZR.ISZR.AiseoCtiAifo2;
using Udaje2 = Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2;

namespace Syvafen.KZR.Connector.Tests
{
    public class OstatniJobTests
    {
        [Fact]
        public void ForeignerReadFromTheGatewayIsMappedWithHerMotherThroughTheAnswersMap()
        {
            Guid olena = Guid.NewGuid(), halyna = Guid.NewGuid();
            using (IszrNahrada.Spustit(out string url, ("cizinci.txt", olena + ";Olena;Kovalenko;1988-04-12;Z;UKR;Ukrajina;8854121234;Brno;Cejl;12;60200;" + halyna + ";Shevchenko\n"
                + halyna + ";Halyna;Kovalenko;1962-09-30;Z;UKR;Ukrajina;;Lviv;;;;\n")))
            {
                Aifo2.IszrAiseoCtiAifo2Service service = new Aifo2.IszrAiseoCtiAifo2Service { Url = url + "E171" };
                // The request as ZpracovaniAiseoCtiAifo2 sends it: the AIFO under local AIFO 1, bound persons asked for.
                Aifo2.AiseoCtiAifo2ResponseType odpoved = service.IszrAiseoCtiAifo2(new Aifo2.AiseoCtiAifo2Type
                {
                    MapaAifo = new Aifo2.MapaAifoType
                    {
                        Items = new[] { new Aifo2.PrevodAifoType { LokalniAifo = new Aifo2.LokalniAifoType { Value = 1 }, GlobalniAifo = olena.ToByteArray() } },
                        lokalniAifoOd = 2, lokalniAifoOdSpecified = true, nacistData = true, nacistDataSpecified = true
                    },
                    Zadost = new Aifo2.AiseoCtiAifo2TypeZadost
                    {
                        AiseoCtiAifo2Data = new Aifo2.AiseoCtiAifo2TypeZadostAiseoCtiAifo2Data { vazaneOsobyCti = true, vazaneOsobyCtiSpecified = true }
                    }
                });

                AiseoNetOsoba osoba = new AiseoNetOsoba();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuAiseoNetOsobaCtiAifo", BindingFlags.NonPublic | BindingFlags.Static, null, new[] { typeof(Aifo2.MapaAifoType),
                        typeof(AiseoNetOsoba), typeof(Aifo2.AiseoCtiAifo2DataResponseV01TypeOsoba), typeof(AutorizacniToken), typeof(PrihlasovaciToken) }, null)
                    .Invoke(null, new object[] { odpoved.MapaAifo, osoba, odpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba,
                        new AutorizacniToken(enRegistr.AISEO, "A1", "CR1", "ucel"), new PrihlasovaciToken(1) });

                Assert.Equal("Olena", osoba.Jmeno);
                Assert.Equal("Shevchenko", Assert.Single(osoba.PrijmeniPuvodni).StrPuvodni);
                Assert.Empty(osoba.JmenoPuvodni);
                Assert.Equal(new DateTime(1988, 4, 12), osoba.DatumNarozeni);
                Assert.Equal("UKR", osoba.StObcanKod);
                Assert.Equal("Brno", osoba.AdresaPobytu.ObecTxt);
                Assert.Equal("60200", osoba.AdresaPobytu.PSC);
                Assert.Equal(halyna, osoba.Matka.Aifo);
                Assert.Equal("Halyna", osoba.Matka.Jmeno);
                Assert.Null(osoba.Otec);
                Assert.Empty(osoba.Deti);
            }
        }

        [Fact]
        public void ForeignerFoundByHerDataIsMappedIntoTheKzrEntity()
        {
            using (IszrNahrada.Spustit(out string url, ("cizinci.txt", Guid.NewGuid() + ";Olena;Kovalenko;1988-04-12;Z;UKR;Ukrajina;8854121234;Brno;Cejl;12;60200;;Shevchenko;Shevchenko\n")))
            {
                Udaje2.IszrAiseoCtiPodleUdaju2Service service = new Udaje2.IszrAiseoCtiPodleUdaju2Service { Url = url + "E172" };
                // The request as ZpracovaniAiseoCtiPodleUdaju2 sends it for a birth number without a birth date (set 1).
                Udaje2.AiseoCtiPodleUdaju2ResponseType odpoved = service.IszrAiseoCtiPodleUdaju2(new Udaje2.AiseoCtiPodleUdaju2Type
                {
                    Zadost = new Udaje2.AiseoCtiPodleUdaju2TypeZadost
                    {
                        AiseoCtiPodleUdaju2Data = new Udaje2.AiseoCtiPodleUdaju2TypeZadostAiseoCtiPodleUdaju2Data
                        {
                            typPorovnani = Syvafen.KZR.ISZR.TypPorovnaniType.ascii,
                            Item = new Udaje2.AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij { Jmeno = "Olena", Prijmeni = "Kovalenko", RodneCislo = "8854121234" }
                        }
                    }
                });

                // Service.AiseoCtiPodleUdaju maps a single person of an OK application status so.
                Assert.Equal(Udaje2.VysledekKodType.OK, odpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.AiseoAplikacniStatus.VysledekAiseoKodType);
                AiseoNetOsoba osoba = new AiseoNetOsoba();
                typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.Service", true)
                    .GetMethod("naplneniAtributuAiseoNetOsobaCtiAifo", BindingFlags.NonPublic | BindingFlags.Static, null, new[] { typeof(Udaje2.MapaAifoType),
                        typeof(AiseoNetOsoba), typeof(Udaje2.AiseoCtiAifo2DataResponseV01TypeOsoba), typeof(AutorizacniToken), typeof(PrihlasovaciToken) }, null)
                    .Invoke(null, new object[] { odpoved.MapaAifo, osoba, odpoved.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba,
                        new AutorizacniToken(enRegistr.ROB, "A1", "CR1", "ucel"), new PrihlasovaciToken(1) });

                Assert.Equal("Kovalenko", osoba.Prijmeni);
                Assert.Equal("Shevchenko", osoba.RodnePrijmeni);
                Assert.Equal("Shevchenko", Assert.Single(osoba.PrijmeniPuvodni).StrPuvodni);
                Assert.Equal("8854121234", osoba.RodneCislo);
                Assert.Equal(new DateTime(1988, 4, 12), osoba.DatumNarozeni);
                Assert.Equal("Ukrajina", osoba.StObcanTxt);
                Assert.Equal("Cejl", osoba.AdresaPobytu.UliceTxt);
                Assert.Null(osoba.Matka);
            }
        }
    }
}
