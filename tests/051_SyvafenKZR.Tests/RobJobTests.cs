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
using Rob2 = Syvafen.KZR.ISZR.RobCtiAifo2;
using Udaje = Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using Udaje2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using Zaloz = Syvafen.KZR.ISZR.RobCtiZmenyZaloz;
using Zmeny = Syvafen.KZR.ISZR.RobCtiZmeny;

namespace Syvafen.KZR.Tests
{
    public class RobJobTests
    {
        private static readonly Guid Novak = new Guid(Convert.FromBase64String("AQIDBAUGBwgJCgsMDQ4PEA=="));

        // The ISZR stand-in on a random port, holding two persons at one address and two ROB changes.
        private static IszrStub Brana(out string url)
        {
            return IszrNahrada.Spustit(out url,
                ("osoby.txt", "AQIDBAUGBwgJCgsMDQ4PEA==;Jan;Novák;1980-05-17;21698082\nEBESExQVFhcYGRobHB0eHw==;Marie;Nováková;1984-11-02;21698082\n"),
                ("zmenyrob.txt", "2001;AQIDBAUGBwgJCgsMDQ4PEA==\n2002;EBESExQVFhcYGRobHB0eHw==\n"));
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

        [Fact]
        public void PersonIsReadByAifoInTheSecondVersionAndAnAifoTheRegisterLacksIsDescribed()
        {
            using (Brana(out string url))
            {
                PrihlasovaciToken prihlaseni = new PrihlasovaciToken(11);
                AutorizacniToken autorizace = new AutorizacniToken(enRegistr.ROB, "A121", "CR1", "ucel");
                Rob2.IszrRobCtiAifo2Service service = new Rob2.IszrRobCtiAifo2Service { Url = url + "E276" };
                // As ZpracovaniRobCtiAifo2.PosliZadost builds it: the local AIFO, and the map that resolves it.
                Func<Guid, Rob2.RobCtiAifo2ResponseType> cti = aifo =>
                {
                    Rob2.MapaAifoType mapa = null;
                    int lokalni = ZpracovaniCommon.PridejAifo(prihlaseni, autorizace, ref mapa, aifo);
                    return service.IszrRobCtiAifo2(new Rob2.RobCtiAifo2Type
                    {
                        MapaAifo = mapa,
                        Zadost = new Rob2.RobCtiAifo2TypeZadost { RobCtiAifo2Data = new Rob2.RobCtiAifoDataType { Aifo = new Rob2.LokalniAifoType { Value = lokalni } } }
                    });
                };

                Rob2.RobCtiAifo2ResponseType nalezena = cti(Novak);
                Assert.Equal(Rob2.VysledekKodType.OK, nalezena.OdpovedInfo.Status.VysledekKod);
                Rob2.RobCtiAifoDataResponseType osoba = nalezena.RobOdpoved.RobCtiAifo2DataResponse;
                Assert.Equal(Rob2.VysledekKodType.OK, osoba.RobAplikacniStatus.VysledekRobKodType);
                Assert.Equal("Novák", osoba.Prijmeni.Value);
                Assert.Equal(new DateTime(1980, 5, 17), osoba.DatumNarozeni.Value);
                Assert.Equal(21698082, osoba.AdresaPobytu.Value);

                // The KZR service describes a failed read with this.
                Rob2.RobCtiAifo2ResponseType nenalezena = cti(Guid.NewGuid());
                Assert.Null(nenalezena.RobOdpoved);
                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(nenalezena.OdpovedInfo, ref popis);
                Assert.Equal("Původce zprávy: ROB" + Environment.NewLine + "    AIFONEEXISTUJE - AIFO 1 v registru není." + Environment.NewLine + Environment.NewLine, popis.ToString());
            }
        }

        [Fact]
        public void PersonsAreFoundByTheirDataInTheFirstVersionAndADataBoxTheRegisterLacksFindsNobody()
        {
            using (Brana(out string url))
            {
                Udaje.IszrRobCtiPodleUdajuService service = new Udaje.IszrRobCtiPodleUdajuService { Url = url + "E05" };
                // As ZpracovaniRobCtiPodleUdaju.PosliZadost fills it: ascii comparison, the address point in both places.
                Func<string, Udaje.RobCtiPodleUdajuResponseType> hledej = datovaSchranka => service.IszrRobCtiPodleUdaju(new Udaje.RobCtiPodleUdajuType
                {
                    SeznamIdAdres = new Udaje.SeznamIdAdresType { AdresniMisto = new[] { new Udaje.SeznamIdAdresTypeAdresniMisto { Value = 21698082 } } },
                    Zadost = new Udaje.RobCtiPodleUdajuTypeZadost
                    {
                        RobCtiPodleUdajuData = new Udaje.RobCtiPodleUdajuDataType
                        {
                            typPorovnani = TypPorovnaniType.ascii,
                            Prijmeni = "NOVAKOVA",
                            DatovaSchrankaId = datovaSchranka,
                            DatumNarozeni = new DateTime(1984, 11, 2),
                            DatumNarozeniSpecified = true,
                            AdresaPobytu = new AdresaPobytuType { Value = 21698082 }
                        }
                    }
                });

                Udaje.RobCtiPodleUdajuResponseType nalezena = hledej(null);
                Assert.Equal(Udaje.VysledekKodType.OK, nalezena.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekRobKodType);
                Udaje.RobCtiPodleUdajuDataResponseTypeOsoba osoba = Assert.Single(nalezena.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba);
                Assert.Equal("Marie", osoba.Jmeno.Value);
                Assert.Equal(new Guid(Convert.FromBase64String("EBESExQVFhcYGRobHB0eHw==")), ZpracovaniCommon.DejAifo(nalezena.MapaAifo, osoba.Aifo.Value));

                Udaje.RobCtiPodleUdajuResponseType nenalezena = hledej("abc2def");
                Assert.Null(nenalezena.RobOdpoved.RobCtiPodleUdajuDataResponse.Osoba);
                Assert.Equal(VysledekSubKodRobType.ZAZNAMNENALEZEN, Assert.Single(nenalezena.RobOdpoved.RobCtiPodleUdajuDataResponse.RobAplikacniStatus.VysledekDetail).VysledekSubKod);
            }
        }

        [Fact]
        public void RobChangeBatchIsPreparedFromAChangeIdOrATimeAndAnIdTheRegisterLacksFailsTheNotificationRun()
        {
            using (Brana(out string url))
            {
                Zaloz.IszrRobCtiZmenyZalozService service = new Zaloz.IszrRobCtiZmenyZalozService { Url = url + "E103" };
                // As ZpracovaniRobCtiZmenyZaloz.PosliZadost fills it: a positive change ID, else the time to read from.
                Func<object, Zaloz.OdpovedInfoType> zaloz = od => service.IszrRobCtiZmenyZaloz(new Zaloz.RobCtiZmenyZalozType
                {
                    Zadost = new Zaloz.RobCtiZmenyZalozTypeZadost { RobCtiZmenyZalozData = new Zaloz.RobCtiZmenyZalozDataType { Item = od } }
                }).OdpovedInfo;
                // The scheduler's step NactiAZpracujNotifikaceROB checks the answer with this.
                MethodInfo overOdpoved = typeof(ZpracovaniNotifikaci).GetMethod("OverOdpoved", BindingFlags.NonPublic | BindingFlags.Static);

                overOdpoved.Invoke(null, new object[] { zaloz(2002L) });
                overOdpoved.Invoke(null, new object[] { zaloz(DateTime.Today.AddDays(-1)) });

                TargetInvocationException selhani = Assert.Throws<TargetInvocationException>(() => overOdpoved.Invoke(null, new object[] { zaloz(2003L) }));
                Assert.Equal("ISZR: CHYBA Změna 2003 v registru není.", selhani.InnerException.Message);
            }
        }
    }
}
