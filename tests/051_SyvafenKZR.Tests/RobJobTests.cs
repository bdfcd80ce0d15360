using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Text;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.Stubs.Iszr;
using Xunit;
using Hromadne2 = Syvafen.KZR.ISZR.RobCtiHromadneAifo2;
using Udaje2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using Zmeny = Syvafen.KZR.ISZR.RobCtiZmeny;

namespace Syvafen.KZR.Tests
{
    public class RobJobTests
    {
        private static readonly Guid Novak = new Guid(Convert.FromBase64String("AQIDBAUGBwgJCgsMDQ4PEA=="));

        // The ISZR stand-in on a random port, holding two persons at one address and two ROB changes.
        private static IszrStub Brana(out string url)
        {
            string dir = Path.Combine(Path.GetTempPath(), "rob-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            File.WriteAllText(Path.Combine(dir, "osoby.txt"), "AQIDBAUGBwgJCgsMDQ4PEA==;Jan;Novák;1980-05-17;21698082\nEBESExQVFhcYGRobHB0eHw==;Marie;Nováková;1984-11-02;21698082\n");
            File.WriteAllText(Path.Combine(dir, "zmenyrob.txt"), "2001;AQIDBAUGBwgJCgsMDQ4PEA==\n2002;EBESExQVFhcYGRobHB0eHw==\n");
            url = "http://127.0.0.1:" + (25000 + new Random().Next(1000)) + "/";
            IszrStub stub = new IszrStub(url, Path.Combine(dir, "rozhrani.txt"));
            stub.Start();
            return stub;
        }

        [Fact]
        public void PersonsAreFoundByTheirDataAndAnUnmatchedSearchGetsTheNotFoundApplicationStatus()
        {
            using (Brana(out string url))
            {
                Udaje2.IszrRobCtiPodleUdaju2Service service = new Udaje2.IszrRobCtiPodleUdaju2Service { Url = url + "E278" };
                // As ZpracovaniRobCtiPodleUdaju2.PosliZadost fills it: ascii comparison, the address point in both places.
                Func<string, Udaje2.RobCtiPodleUdaju2ResponseType> hledej = prijmeni => service.IszrRobCtiPodleUdaju2(new Udaje2.RobCtiPodleUdaju2Type
                {
                    ZadostInfo = new Udaje2.ZadostInfoIszrType { AgendaZadostId = "3f2a" },
                    SeznamIdAdres = new Udaje2.SeznamIdAdresType { AdresniMisto = new[] { new Udaje2.SeznamIdAdresTypeAdresniMisto { Value = 21698082 } } },
                    Zadost = new Udaje2.RobCtiPodleUdaju2TypeZadost
                    {
                        RobCtiPodleUdaju2Data = new Udaje2.RobCtiPodleUdaju2DataType
                        {
                            typPorovnani = TypPorovnaniType.ascii,
                            Prijmeni = prijmeni,
                            DatumNarozeni = new DateTime(1980, 5, 17),
                            DatumNarozeniSpecified = true,
                            AdresaPobytu = new Udaje2.AdresaPobytuType { Value = 21698082 }
                        }
                    }
                });

                Udaje2.RobCtiPodleUdaju2ResponseType nalezena = hledej("NOVAK");
                Assert.Equal("3f2a", nalezena.OdpovedInfo.AgendaZadostId);
                Assert.Equal(Udaje2.VysledekKodType.OK, nalezena.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekRobKodType);
                Udaje2.RobCtiPodleUdajuDataResponseTypeOsoba osoba = Assert.Single(nalezena.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba);
                Assert.Equal("Jan", osoba.Jmeno.Value);
                Assert.Equal(21698082, osoba.AdresaPobytu.Value);
                Assert.Equal(Novak, ZpracovaniCommon.DejAifo(nalezena.MapaAifo, osoba.Aifo.Value));

                Udaje2.RobCtiPodleUdaju2ResponseType nenalezena = hledej("Svoboda");
                Assert.Null(nenalezena.RobOdpoved.RobCtiPodleUdaju2DataResponse.Osoba);
                Syvafen.KZR.ISZR.RobAplikacniStatusTypeVysledekDetail detail = Assert.Single(nenalezena.RobOdpoved.RobCtiPodleUdaju2DataResponse.RobAplikacniStatus.VysledekDetail);
                Assert.Equal(VysledekSubKodRobType.ZAZNAMNENALEZEN, detail.VysledekSubKod);
            }
        }

        [Fact]
        public void PersonsAreReadInBulkByTheAifoMapAndAnAifoTheRegisterLacksIsReported()
        {
            using (Brana(out string url))
            {
                PrihlasovaciToken prihlaseni = new PrihlasovaciToken(11);
                AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROB, "A121", "CR1", "notifikace");
                Hromadne2.IszrRobCtiHromadneAifo2Service service = new Hromadne2.IszrRobCtiHromadneAifo2Service { Url = url + "E277" };
                // The map as ZpracovaniRobCtiHromadneAifo2.PosliZadost builds it: each AIFO with its check byte.
                Func<IEnumerable<Guid>, Hromadne2.OdpovedInfoType> cti = seznam =>
                {
                    Hromadne2.MapaAifoType mapa = null;
                    foreach (Guid aifo in seznam)
                        ZpracovaniCommon.PridejAifo(prihlaseni, autorizace, ref mapa, aifo);
                    return service.IszrRobCtiHromadneAifo2(new Hromadne2.RobCtiHromadneAifo2Type { MapaAifo = mapa }).OdpovedInfo;
                };

                Assert.Equal(Hromadne2.VysledekKodType.OK, cti(new[] { Novak, new Guid(Convert.FromBase64String("EBESExQVFhcYGRobHB0eHw==")) }).Status.VysledekKod);

                Hromadne2.OdpovedInfoType cast = cti(new[] { Novak, Guid.NewGuid() });
                Assert.Equal(Hromadne2.VysledekKodType.VAROVANI, cast.Status.VysledekKod);
                Hromadne2.StatusTypeVysledekDetail detail = Assert.Single(cast.Status.VysledekDetail);
                Assert.Equal(Hromadne2.VysledekSubKodType.AIFONEEXISTUJE, detail.VysledekSubKod);
                Assert.Equal("AIFO 2 v registru není.", detail.VysledekPopis);
            }
        }

        [Fact]
        public void RobChangesAreReadFromAChangeIdAndAnIdTheRegisterLacksFailsTheNotificationRun()
        {
            using (Brana(out string url))
            {
                Zmeny.IszrRobCtiZmenyService service = new Zmeny.IszrRobCtiZmenyService { Url = url + "E07" };
                Func<object, Zmeny.OdpovedInfoType> cti = od => service.IszrRobCtiZmeny(new Zmeny.RobCtiZmenyType
                {
                    Zadost = new Zmeny.RobCtiZmenyTypeZadost { RobCtiZmenyData = new Zmeny.RobCtiZmenyDataType { Item = od } }
                }).OdpovedInfo;
                // The scheduler's ROB notification step checks each answer with this.
                MethodInfo overOdpoved = typeof(ZpracovaniNotifikaci).GetMethod("OverOdpoved", BindingFlags.NonPublic | BindingFlags.Static);

                overOdpoved.Invoke(null, new object[] { cti(2001L) });
                overOdpoved.Invoke(null, new object[] { cti(DateTime.Today.AddDays(-1)) });

                Zmeny.OdpovedInfoType chyba = cti(99L);
                Assert.Equal(Zmeny.VysledekKodType.CHYBA, chyba.Status.VysledekKod);
                TargetInvocationException selhani = Assert.Throws<TargetInvocationException>(() => overOdpoved.Invoke(null, new object[] { chyba }));
                Assert.Equal("ISZR: CHYBA Změna 99 v registru není.", selhani.InnerException.Message);
            }
        }
    }
}
