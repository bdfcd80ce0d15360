using System;
using System.IO;
using System.Reflection;
using System.Text;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR;
using Syvafen.Stubs.Iszr;
using Xunit;
using Aifo2 = Syvafen.KZR.ISZR.AiseoCtiAifo2;
using AisvZ = Syvafen.KZR.ISZR.AisvCtiZmeny;
using AisvO = Syvafen.KZR.ISZR.AisvOdhlasId;
using AisvP = Syvafen.KZR.ISZR.AisvPrihlasId;
using Mapa = Syvafen.KZR.ISZR.IszrUlozMapaAifo;
using Udaje2 = Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2;
using OrgO = Syvafen.KZR.ISZR.OrgOdhlasAifo;
using OrgP = Syvafen.KZR.ISZR.OrgPrihlasAifo;
using Ztot = Syvafen.KZR.ISZR.AiseoZtotozneni;

namespace Syvafen.KZR.Tests
{
    // The registers beside ROB, ROS and RUIAN (AISEO, ORG, AISV and the AIFO map store), each service's proxy pointed
    // at the stand-in gateway; the requests carry the AIFO map that 051 builds (ZpracovaniCommon.PridejAifo).
    public class OstatniJobTests
    {
        private static readonly Guid Olena = Guid.Parse("6f1c2b7e-3d4a-4c51-9e8f-0a1b2c3d4e5f");
        private static readonly PrihlasovaciToken Ais = new PrihlasovaciToken(11);
        private static readonly AutorizacniToken Agenda = new AutorizacniToken(enRegistr.ROB, "A121", "CR1", "kontrola");

        private static IszrStub Brana(out string url, string dalsiCizinci = "")
        {
            return IszrNahrada.Spustit(out url, ("cizinci.txt", "# AIFO;jméno;příjmení;...\n" + Olena + ";Olena;Kovalenko;1988-04-12;Z;UKR;Ukrajina;8854121234;Brno;Cejl;12;60200;;Shevchenko;Shevchenko\n" + dalsiCizinci), ("prijemci.txt", "7209;A483\n"));
        }

        private static Aifo2.AiseoCtiAifo2ResponseType CtiAifo2(Aifo2.IszrAiseoCtiAifo2Service service, Guid aifo)
        {
            Aifo2.MapaAifoType mapa = null;
            ZpracovaniCommon.PridejAifo(Ais, Agenda, ref mapa, aifo);
            return service.IszrAiseoCtiAifo2(new Aifo2.AiseoCtiAifo2Type
            {
                MapaAifo = mapa,
                Zadost = new Aifo2.AiseoCtiAifo2TypeZadost { AiseoCtiAifo2Data = new Aifo2.AiseoCtiAifo2TypeZadostAiseoCtiAifo2Data() }
            });
        }

        [Fact]
        public void ForeignerIsReadByAifoAndAnUnknownAifoIsDescribedForTheLog()
        {
            using (Brana(out string url))
            {
                Aifo2.IszrAiseoCtiAifo2Service service = new Aifo2.IszrAiseoCtiAifo2Service { Url = url + "E171" };

                Aifo2.AiseoCtiAifo2ResponseType nalezen = CtiAifo2(service, Olena);
                Assert.Equal(Aifo2.VysledekKodType.OK, nalezen.OdpovedInfo.Status.VysledekKod);
                Assert.Equal("Kovalenko", nalezen.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba.OsobaEO.Prijmeni);

                Aifo2.AiseoCtiAifo2ResponseType neznamy = CtiAifo2(service, Guid.NewGuid());
                Assert.Null(neznamy.AiseoOdpoved);
                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(neznamy.OdpovedInfo, ref popis);
                Assert.Contains("AIFONEEXISTUJE - AIFO v evidenci cizinců není.", popis.ToString());
            }
        }

        private static Ztot.AiseoZtotozneniResponseType Ztotozni(Ztot.IszrAiseoZtotozneniService service, DateTime narozeni)
        {
            return service.IszrAiseoZtotozneni(new Ztot.AiseoZtotozneniType
            {
                Zadost = new Ztot.AiseoZtotozneniTypeZadost
                {
                    AiseoZtotozneniData = new Ztot.AiseoZtotozneniTypeZadostAiseoZtotozneniData
                    {
                        Jmeno = "Olena", Prijmeni = "Kovalenko", DatumNarozeni = narozeni, DatumNarozeniSpecified = true
                    }
                }
            });
        }

        [Fact]
        public void ForeignerIsIdentifiedByHerDataAndTheAnswerMapsHerAifo()
        {
            using (Brana(out string url))
            {
                Ztot.IszrAiseoZtotozneniService service = new Ztot.IszrAiseoZtotozneniService { Url = url + "E158" };

                Ztot.AiseoZtotozneniResponseType nalezena = Ztotozni(service, new DateTime(1988, 4, 12));
                Ztot.RobCtiHromadneAifoDataResponseTypeOsoba osoba = Assert.Single(nalezena.RobOdpoved.RobCtiHromadneAifoDataResponse.Osoba);
                Assert.Equal(Olena, ZpracovaniCommon.DejAifo(nalezena.MapaAifo, osoba.Aifo.Value));

                Ztot.AiseoZtotozneniResponseType nenalezena = Ztotozni(service, new DateTime(1988, 4, 13));
                Assert.Equal(Ztot.VysledekKodType.CHYBA, nenalezena.OdpovedInfo.Status.VysledekKod);
                Assert.Equal(Ztot.VysledekSubKodType.NENALEZENO, Assert.Single(nenalezena.OdpovedInfo.Status.VysledekDetail).VysledekSubKod);
                Assert.Null(nenalezena.RobOdpoved);
            }
        }

        [Fact]
        public void AifoIsSubscribedInOrgOnceAndUnsubscribedOnlyWhenSubscribed()
        {
            using (Brana(out string url))
            {
                OrgP.IszrOrgPrihlasAifoService prihlas = new OrgP.IszrOrgPrihlasAifoService { Url = url + "E45" };
                OrgO.IszrOrgOdhlasAifoService odhlas = new OrgO.IszrOrgOdhlasAifoService { Url = url + "E46" };
                Func<OrgP.VysledekKodType> prihlasit = () =>
                {
                    OrgP.MapaAifoType mapa = null;
                    ZpracovaniCommon.PridejAifo(Ais, Agenda, ref mapa, Olena);
                    OrgP.OdpovedInfoType info = prihlas.IszrOrgPrihlasAifo(new OrgP.OrgPrihlasAifoType { MapaAifo = mapa, ZadostInfo = new OrgP.ZadostInfoIszrType { Agenda = "A121" } }).OdpovedInfo;
                    Assert.Equal(info.Status.VysledekKod == OrgP.VysledekKodType.OK, info.Status.VysledekDetail == null);
                    return info.Status.VysledekKod;
                };
                Func<OrgO.StatusType> odhlasit = () =>
                {
                    OrgO.MapaAifoType mapa = null;
                    ZpracovaniCommon.PridejAifo(Ais, Agenda, ref mapa, Olena);
                    return odhlas.IszrOrgOdhlasAifo(new OrgO.OrgOdhlasAifoType { MapaAifo = mapa, ZadostInfo = new OrgO.ZadostInfoIszrType { Agenda = "A121" } }).OdpovedInfo.Status;
                };

                Assert.Equal(OrgP.VysledekKodType.OK, prihlasit());
                Assert.Equal(OrgP.VysledekKodType.CHYBA, prihlasit());
                Assert.Equal(OrgO.VysledekKodType.OK, odhlasit().VysledekKod);
                OrgO.StatusType neprihlasene = odhlasit();
                Assert.Equal(OrgO.VysledekKodType.CHYBA, neprihlasene.VysledekKod);
                Assert.Equal("AIFO " + Olena + " není přihlášeno.", Assert.Single(neprihlasene.VysledekDetail).VysledekPopis);
            }
        }

        // The requests as ZpracovaniAisvPrihlasId/ZpracovaniAisvOdhlasId build them: the AIFO in the map of 051, which
        // each service converts into its own map type, and each under its local AIFO in PaisId.
        private static MapaAifoType MapaZ(Guid[] aifo)
        {
            MapaAifoType mapa = null;
            foreach (Guid a in aifo)
                ZpracovaniCommon.PridejAifo(Ais, Agenda, ref mapa, a);
            return mapa;
        }

        private static object Zpracuj(Type zpracovani, string metoda, object vstup)
        {
            return zpracovani.GetMethod(metoda, BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new[] { vstup });
        }

        [Fact]
        public void AisvSubscriptionIsRefusedWholeWhileOneOfItsIdsIsHeldAndUnsubscriptionLikewise()
        {
            Guid druha = Guid.NewGuid();
            using (Brana(out string url))
            {
                AisvP.IszrAisvPrihlasIdService prihlas = new AisvP.IszrAisvPrihlasIdService { Url = url + "E315" };
                AisvO.IszrAisvOdhlasIdService odhlas = new AisvO.IszrAisvOdhlasIdService { Url = url + "E316" };
                Func<Guid[], int[], AisvP.AisvPrihlasIdResponseType> prihlasit = (aifo, ica) =>
                {
                    AisvP.AisvPrihlasIdType zadost = new AisvP.AisvPrihlasIdType
                    {
                        MapaAifo = (AisvP.MapaAifoType)Zpracuj(typeof(ZpracovaniAisvPrihlasId), "ConvertToAisvMapaAifoType", MapaZ(aifo)),
                        SeznamIco = (AisvP.SeznamIcoTypeIco[])Zpracuj(typeof(ZpracovaniAisvPrihlasId), "ConvertToSeznamIcoType", ica),
                        ZadostInfo = new AisvP.ZadostInfoIszrType { Agenda = "A121" }
                    };
                    zadost.Zadost = new AisvP.AisvPrihlasIdTypeZadost
                    {
                        AisvPrihlasIdData = new AisvP.AisvPrihlasIdDataType { PaisId = Array.ConvertAll(zadost.MapaAifo?.Items ?? new AisvP.PrevodAifoType[0], p => new AisvP.PaisIdType { Item = p.LokalniAifo }) }
                    };
                    return prihlas.IszrAisvPrihlasId(zadost);
                };
                Func<Guid[], AisvO.AisvOdhlasIdResponseType> odhlasit = aifo =>
                {
                    AisvO.AisvOdhlasIdType zadost = new AisvO.AisvOdhlasIdType
                    {
                        MapaAifo = (AisvO.MapaAifoType)Zpracuj(typeof(ZpracovaniAisvOdhlasId), "ConvertToAisvMapaAifoType", MapaZ(aifo)),
                        ZadostInfo = new AisvO.ZadostInfoIszrType { Agenda = "A121" }
                    };
                    zadost.Zadost = new AisvO.AisvOdhlasIdTypeZadost
                    {
                        AisvOdhlasIdData = new AisvO.AisvOdhlasIdDataType { PaisId = Array.ConvertAll(zadost.MapaAifo.Items, p => new AisvO.PaisIdType { Item = p.LokalniAifo }) }
                    };
                    return odhlas.IszrAisvOdhlasId(zadost);
                };

                Assert.Equal(AisvP.VysledekKodType.OK, prihlasit(new[] { Olena }, new int[0]).OdpovedInfo.Status.VysledekKod);
                Assert.Equal(AisvP.VysledekKodType.OK, prihlasit(new Guid[0], new[] { 25596641 }).OdpovedInfo.Status.VysledekKod);
                AisvP.AisvPrihlasIdResponseType odmitnuto = prihlasit(new[] { druha, Olena }, new[] { 25596641 });
                Assert.Equal(AisvP.VysledekKodType.CHYBA, odmitnuto.OdpovedInfo.Status.VysledekKod);
                Assert.Equal(new[] { "AIFO " + Olena + " je již přihlášeno.", "IČO 25596641 je již přihlášeno." },
                    Array.ConvertAll(odmitnuto.OdpovedInfo.Status.VysledekDetail, d => d.VysledekPopis));

                // The refused request subscribed none of its ids: the second AIFO is not held.
                Assert.Equal(AisvO.VysledekKodType.CHYBA, odhlasit(new[] { Olena, druha }).OdpovedInfo.Status.VysledekKod);
                Assert.Equal(AisvO.VysledekKodType.OK, odhlasit(new[] { Olena }).OdpovedInfo.Status.VysledekKod);
                Assert.Equal(AisvO.VysledekKodType.CHYBA, odhlasit(new[] { Olena }).OdpovedInfo.Status.VysledekKod);
            }
        }

        private static Mapa.IszrUlozMapaAifoResponseType UlozMapu(Mapa.IszrUlozMapaAifoService service, int ais)
        {
            // As ZpracovaniUlozMapaAifo builds it: one recipient (agenda A483 unless given) kept for 30 days.
            Mapa.MapaAifoType mapa = null;
            ZpracovaniCommon.PridejAifo(Ais, Agenda, ref mapa, Olena);
            return service.IszrUlozMapaAifo(new Mapa.IszrUlozMapaAifoType
            {
                MapaAifo = mapa,
                Zadost = new Mapa.IszrUlozMapaAifoTypeZadost
                {
                    IszrUlozMapaAifoData = new Mapa.IszrUlozMapaAifoDataType
                    {
                        DobaUlozeniDnu = "30",
                        SeznamPrijemcu = new[] { new Mapa.PrijemceType { Ais = ais, AisSpecified = true, Agenda = "A483" } }
                    }
                }
            });
        }

        [Fact]
        public void AifoMapIsStoredForARegisteredRecipientOnly()
        {
            using (Brana(out string url))
            {
                Mapa.IszrUlozMapaAifoService service = new Mapa.IszrUlozMapaAifoService { Url = url + "E175" };

                Mapa.IszrUlozMapaAifoResponseType ulozena = UlozMapu(service, 7209);
                Assert.Equal(Mapa.VysledekKodType.Item0, ulozena.OdpovedInfo.Status.VysledekKod);
                Assert.True(Guid.TryParse(ulozena.IszrOdpoved.IszrUlozMapaAifoDataResponse.Ulozka.UlozkaId, out Guid _));

                Mapa.IszrUlozMapaAifoResponseType odmitnuta = UlozMapu(service, 1234);
                Assert.Null(odmitnuta.IszrOdpoved);
                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(odmitnuta.OdpovedInfo, ref popis);
                Assert.Contains("Původce zprávy: ORG", popis.ToString());
                Assert.Contains("NENALEZENO - Příjemce 1234/A483 není registrován.", popis.ToString());
            }
        }

        private static Udaje2.AiseoCtiPodleUdaju2ResponseType CtiPodleUdaju(Udaje2.IszrAiseoCtiPodleUdaju2Service service, object parametry)
        {
            // As ZpracovaniAiseoCtiPodleUdaju2.PosliZadost fills it: ascii comparison and the parameter set of its inputs.
            return service.IszrAiseoCtiPodleUdaju2(new Udaje2.AiseoCtiPodleUdaju2Type
            {
                Zadost = new Udaje2.AiseoCtiPodleUdaju2TypeZadost
                {
                    AiseoCtiPodleUdaju2Data = new Udaje2.AiseoCtiPodleUdaju2TypeZadostAiseoCtiPodleUdaju2Data { typPorovnani = TypPorovnaniType.ascii, Item = parametry }
                }
            });
        }

        [Fact]
        public void ForeignersAreFoundByTheirDataOneInFullSeveralByTheirAifoAndNoneIsDescribed()
        {
            Guid jmenovkyne = Guid.NewGuid();
            using (Brana(out string url, jmenovkyne + ";Olena;Kovalenko;1988-04-12;Z;UKR;Ukrajina;8854129999;Praha;;;;\n"))
            {
                Udaje2.IszrAiseoCtiPodleUdaju2Service service = new Udaje2.IszrAiseoCtiPodleUdaju2Service { Url = url + "E172" };
                DateTime narozeni = new DateTime(1988, 4, 12);

                Udaje2.AiseoCtiPodleUdaju2ResponseType jedna = CtiPodleUdaju(service, new Udaje2.AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar
                {
                    Jmeno = "OLENA", Prijmeni = "Kovalenko", RodneCislo = "8854121234", DatumNarozeni = narozeni
                });
                Assert.Equal(Udaje2.VysledekKodType.OK, jedna.OdpovedInfo.Status.VysledekKod);
                Assert.Null(jedna.RobOdpoved);
                Udaje2.OsobaEOType osoba = jedna.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba.OsobaEO;
                Assert.Equal("Brno", osoba.AdresaPob.ObecTxt);
                Assert.Equal("Shevchenko", osoba.RodnePrijmeni);

                Udaje2.AiseoCtiPodleUdaju2ResponseType obe = CtiPodleUdaju(service, new Udaje2.AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar
                {
                    Jmeno = "Olena", Prijmeni = "KOVALENKO", DatumNarozeni = narozeni
                });
                Assert.Null(obe.AiseoOdpoved);
                Assert.Equal(new[] { Olena, jmenovkyne }, Array.ConvertAll(obe.RobOdpoved.RobOverHromadneAifoDataResponse.Osoba, o => ZpracovaniCommon.DejAifo(obe.MapaAifo, o.Aifo.Value)));

                Udaje2.AiseoCtiPodleUdaju2ResponseType zadna = CtiPodleUdaju(service, new Udaje2.AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar
                {
                    Jmeno = "Olena", RodnePrijmeni = "Kovalenko", DatumNarozeni = narozeni
                });
                Assert.Equal(Udaje2.VysledekKodType.CHYBA, zadna.AiseoOdpoved.AiseoCtiAifo2DataResponse.AiseoAplikacniStatus.VysledekAiseoKodType);
                Assert.Null(zadna.AiseoOdpoved.AiseoCtiAifo2DataResponse.Osoba);
                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(zadna.OdpovedInfo, ref popis);
                Assert.Equal("    NENALEZENO - Osoba zadaných údajů v evidenci cizinců není." + Environment.NewLine + Environment.NewLine, popis.ToString());
            }
        }

        [Fact]
        public void AisvChangesAreReadWithinTheRegistersBoundsAndARequestPastThemFailsTheNotificationRun()
        {
            using (Brana(out string url))
            {
                AisvZ.IszrAisvCtiZmenyService service = new AisvZ.IszrAisvCtiZmenyService { Url = url + "E317" };
                // As ZpracovaniAisvCtiZmeny.PosliZadost fills it for ROB, with the lower bound when one is given.
                Func<DateTime?, OrgP.OdpovedInfoType> cti = od => service.IszrAisvCtiZmeny(new AisvZ.AisvCtiZmenyType
                {
                    Zadost = new AisvZ.AisvCtiZmenyTypeZadost
                    {
                        AisvCtiZmenyData = new AisvZ.AisvCtiZmenyDataType
                        {
                            Pagenda = "A101", Pais = 1192, IdTyp = AisvZ.IdTypType.AIFO, CasOd = od ?? default(DateTime), CasOdSpecified = od.HasValue
                        }
                    }
                }).OdpovedInfo;
                // The scheduler's AISV notification step (ZpracovaniNotifikaci.NactiNotifikaceROBAisv) checks the answer with this.
                MethodInfo overOdpoved = typeof(ZpracovaniNotifikaci).GetMethod("OverOdpoved", BindingFlags.NonPublic | BindingFlags.Static);

                overOdpoved.Invoke(null, new object[] { cti(null) });
                overOdpoved.Invoke(null, new object[] { cti(DateTime.Now.AddDays(-30)) });

                TargetInvocationException selhani = Assert.Throws<TargetInvocationException>(() => overOdpoved.Invoke(null, new object[] { cti(DateTime.Now.AddDays(-40)) }));
                Assert.Equal("ISZR: CHYBA Změny lze číst nejvýše 35 dnů nazpět.", selhani.InnerException.Message);
            }
        }

        [Fact]
        public void AiseoRequestsAreRefusedWithAnAuthorizationTokenThatWasNotGranted()
        {
            PrihlasovaciToken prihlaseny = new PrihlasovaciToken(11) { StavAutentizace = enStavAutentizace.UspesnePrihlaseni };
            AutorizacniToken neudelena = new AutorizacniToken(enRegistr.AISEO, "A121", "CR1", "kontrola") { StavAutorizace = enStavAutorizace.OpravneniNenalezeno };
            foreach (Action zadost in new Action[]
            {
                () => ZpracovaniAiseoZtotozneni.PosliZadost(prihlaseny, neudelena, "Kovalenko", "Olena", new DateTime(1988, 4, 12), null),
                () => ZpracovaniAiseoCtiAifo2.PosliZadost(prihlaseny, neudelena, Olena),
                () => ZpracovaniAiseoCtiPodleUdaju2.PosliZadost(prihlaseny, neudelena, "Olena", "Kovalenko", null, null, new DateTime(1988, 4, 12))
            })
                Assert.Contains("Autorizace oprávnění nebyla úspěšná - stav: OpravneniNenalezeno", Assert.Throws<InvalidOperationException>(zadost).Message);
        }
    }
}
