using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Syvafen.Core.Exceptions;
using Syvafen.Core.License;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.IDM.ISZR.IszrProbe;
using Syvafen.Stubs.Iszr;
using Xunit;

namespace Syvafen.IDM.Tests
{
    public class SubsystemAuthorizationTests
    {
        // Answers with the application codes granted to one domain account, as the IDM database would.
        private class GrantedApplications : AuthorizationFinder
        {
            public override List<string> FindApplicationKodesPermittedToUser(string domain, string login)
            {
                return domain == "CORP" && login == "jnovak" ? new List<string> { "uca", "XYZ" } : null;
            }
        }

        private class Authorization : SubsystemAuthorization
        {
            public Authorization() : base(new GrantedApplications()) { }
        }

        [Fact]
        public void UserMayUseOnlyGrantedApplicationsOfAKnownSubsystem()
        {
            Authorization sso = new Authorization();

            Assert.True(sso.IsAuthorized("CORP", "jnovak", "FenixI"));
            Assert.True(sso.IsAuthorized("CORP", "jnovak", "fenixi", "UCA"));
            Assert.False(sso.IsAuthorized("CORP", "jnovak", "FenixI", "MAJ"));
            Assert.False(sso.IsAuthorized("CORP", "jnovak", "FenixI", "XYZ"));
            Assert.False(sso.IsAuthorized("CORP", "cizi", "FenixI"));
            Assert.Throws<ArgumentException>(() => sso.IsAuthorized("CORP", "jnovak", "Neznamy"));
            Assert.Throws<ArgumentNullException>(() => sso.IsAuthorized("CORP", " ", "FenixI"));
        }
    }

    public class IszrRequestTests
    {
        private const string ExpiredCertificate = "MIIBlTCB/wIBATANBgkqhkiG9w0BAQsFADARMQ8wDQYDVQQDDAZ0ZXN0Y2EwHhcNMjAwMTAxMDAwMDAwWhcNMjAwMjAxMDAwMDAwWjAWMRQwEgYDVQQDDAtBSVMtZXhwaXJlZDCBnzANBgkqhkiG9w0BAQEFAAOBjQAwgYkCgYEAsvvp6lNnKVgeZQQevZ4PZkv42dDviXhth9KSzJDQSESQSnNucE+HCw5BXfNcla2mJOcAAl19JKEqFovQhPsBNtGwR14qbcpFlsoaOamsydqWkHqaiC3IfQFvBEEO2h7T7k+BOILXQPsjh7398w7p3GbCkDNa6auDwAt05p9eYEECAwEAATANBgkqhkiG9w0BAQsFAAOBgQBAoP0EPxNS0syliS/NTAiCX1uM4jyNoZLQLuP/7sxfrFuIFM61YMnmJO+858/qeznPCDqtrZwMxB/uEdEgiE90YfmT2EjzvxjrzcQ6dqj+hP88NjVXU7GGy3wx0nR2u4GgCvTleunk82AmS+/fmb8yoe4FojjANFzdpgZSveIzwA==";
        private const string ValidCertificate = "MIICBDCCAW2gAwIBAgIUSILgpGOl8BGTSLqSTs7jDkVJ1XMwDQYJKoZIhvcNAQELBQAwFDESMBAGA1UEAwwJQUlTLXZhbGlkMB4XDTI2MTIxNDE0NTI1MloXDTM2MTIxMTE0NTI1MlowFDESMBAGA1UEAwwJQUlTLXZhbGlkMIGfMA0GCSqGSIb3DQEBAQUAA4GNADCBiQKBgQDDZJhZfP837HqvPTgupR5Rzf713cgm11HiXCn0SIPnVHChgTLi/oZcRiGb0hJ2w0g0NqztfWdE8m9AHg4JdrQPVQer5fivj5a9Vk6LsFp9ZiQ4icZMsqdp2J8zK4oGTzD9RbnIXtCTKIZ17GUwy/kiJf9R81kMGeYubQYH6LXvtwIDAQABo1MwUTAdBgNVHQ4EFgQUWg/1X1V2nuKLuhYOG02bvVdUb20wHwYDVR0jBBgwFoAUWg/1X1V2nuKLuhYOG02bvVdUb20wDwYDVR0TAQH/BAUwAwEB/zANBgkqhkiG9w0BAQsFAAOBgQBN64OSTkGZSE3NmYG1t2MtZhmaGhi1Qg+8RA3m0Mw3FRDrXa76FIZtC9RrE7fGgAikJUWqi/XYfw3GpoiRO7syGd30HaSek3WCTlUQuAJvqDoS5CULlFmjiLoW8vwiFddl+SxwdQHryF+ORAB7p4bKTnUPsyUQic4IbaZnYgKtdw==";

        [Fact]
        public void RequestNeedsAValidAisCertificateAndGoesToTheConfiguredGateway()
        {
            PrihlasovaciToken expired = new PrihlasovaciToken(11) { Certifikat = Convert.FromBase64String(ExpiredCertificate) };
            DataException refused = Assert.Throws<DataException>(() =>
                Spol.VytvorZadostInfoWS(expired, "00007064", enRegistr.ROB, "kontrola", "E164", false, new IszrProbeService()));
            Assert.Contains("nemá platný certifikát", refused.Message);

            PrihlasovaciToken valid = new PrihlasovaciToken(11) { Certifikat = Convert.FromBase64String(ValidCertificate) };
            IszrProbeService service = new IszrProbeService();
            // Past the certificate the header is filled from the IDM database; under Mono that is the OLE DB call.
            Assert.Throws<NotImplementedException>(() =>
                Spol.VytvorZadostInfoWS(valid, "00007064", enRegistr.ROB, "kontrola", "E164", true, service));
            Assert.Equal("http://127.0.0.1:8099/E164?async", service.Url);
            Assert.Single(service.ClientCertificates);
        }

        [Fact]
        public void BlankCredentialsLogNobodyIn()
        {
            Assert.Null(Spol.PrihlasitZamestnance("", ""));
            Assert.Null(Spol.PrihlasitZamestnance((Syvafen.IDM.AD.ActiveDirectoryUser)null));
        }

        [Fact]
        public void ProbeOfTheGatewayReportsEachInterfaceAndDescribesTheWarning()
        {
            string data = Path.Combine(Path.GetTempPath(), "rozhrani-" + Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllText(data, "ROB;OK;true;\nRUIAN;CHYBA;false;Rozhraní nedostupné\nROS;OK;true;\n");
            int port = 19000 + new Random().Next(1000);
            using (IszrStub stub = new IszrStub("http://127.0.0.1:" + port + "/", data))
            {
                stub.Start();
                IszrProbeService service = new IszrProbeService { Url = "http://127.0.0.1:" + port + "/E164" };
                IszrProbeType request = new IszrProbeType
                {
                    ZadostInfo = new Syvafen.IDM.ISZR.IszrProbe.ZadostInfoIszrType { AgendaZadostId = "7a0c", Ais = 11, AisSpecified = true },
                    Zadost = new IszrProbeTypeZadost { IszrProbeData = new IszrProbeDataType { SeznamRozhrani = "ROB,RUIAN" } }
                };

                IszrProbeResponseType response = service.IszrProbe(request);

                Assert.Equal("7a0c", response.OdpovedInfo.AgendaZadostId);
                OdpovedRozhraniType[] rozhrani = response.IszrOdpoved.IszrProbeDataResponse.OdpovediRozhrani;
                Assert.Equal(new[] { "ROB", "RUIAN" }, rozhrani.Select(r => r.NazevRozhrani));
                Assert.Equal(VysledekProbeKodType.CHYBA, rozhrani[1].ProbeStatus.VysledekProbeKodType);
                Assert.False(rozhrani[1].Odpoved.StatusDat);

                StringBuilder popis = null;
                ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref popis);
                Assert.Contains("Původce zprávy: ISZR", popis.ToString());
                Assert.Contains("RUIAN: CHYBA", popis.ToString());

                response.OdpovedInfo.Status.VysledekKod = Syvafen.IDM.ISZR.IszrProbe.VysledekKodType.OK;
                StringBuilder bezChyby = new StringBuilder();
                ZpracovaniStatus.ZpracujOdpovedInfo(response.OdpovedInfo, ref bezChyby);
                Assert.Equal("", bezChyby.ToString());
            }
        }
    }

    public class RppAgendaTests
    {
        [Fact]
        public void AgendasAndTheActivitiesOfOneAreReadFromTheRegister()
        {
            string dir = Path.Combine(Path.GetTempPath(), "rpp-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            File.WriteAllText(Path.Combine(dir, "agendy.txt"), "A121;Evidence obyvatel;2012-07-01;;CR1|Vedení evidence|Zápis,CR2|Výdej údajů|\nA1004;Místní poplatky;2012-07-01;2019-12-31;CR1|Správa poplatků|\n");
            int port = 19000 + new Random().Next(1000);
            using (IszrStub stub = new IszrStub("http://127.0.0.1:" + port + "/", Path.Combine(dir, "rozhrani.txt")))
            {
                stub.Start();
                var seznam = new Syvafen.IDM.ISZR.RppVypisSeznamAgend.IszrRppVypisSeznamAgendService { Url = "http://127.0.0.1:" + port + "/E106" }
                    .IszrRppVypisSeznamAgend(new Syvafen.IDM.ISZR.RppVypisSeznamAgend.RppVypisSeznamAgendType());
                var agendy = seznam.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda;
                Assert.Equal(new[] { "A121", "A1004" }, agendy.Select(a => a.Kod));
                Assert.False(agendy[0].DatumPlatnostiDoSpecified);
                Assert.Equal(new DateTime(2019, 12, 31), agendy[1].DatumPlatnostiDo);

                var sluzba = new Syvafen.IDM.ISZR.RppVypisAgendu6.IszrRppVypisAgendu6Service { Url = "http://127.0.0.1:" + port + "/E293" };
                var zadost = new Syvafen.IDM.ISZR.RppVypisAgendu6.RppVypisAgendu6Type
                {
                    Zadost = new Syvafen.IDM.ISZR.RppVypisAgendu6.RppVypisAgendu6TypeZadost
                    {
                        RppVypisAgendu6Data = new Syvafen.IDM.ISZR.RppVypisAgendu6.RppVypisAgendu6DataType { KodAgendy = "A121", KDatu = DateTime.Today, KDatuSpecified = true }
                    }
                };
                var cinnosti = sluzba.IszrRppVypisAgendu6(zadost).RppOdpoved.RppVypisAgendu6DataResponse.SeznamCinnosti;
                Assert.Equal(new[] { "CR1", "CR2" }, cinnosti.Select(c => c.Kod));
                Assert.Equal("Výdej údajů", cinnosti[1].Nazev);

                zadost.Zadost.RppVypisAgendu6Data.KodAgendy = "A999";
                var chyba = sluzba.IszrRppVypisAgendu6(zadost);
                Assert.Null(chyba.RppOdpoved);
                Assert.Equal(Syvafen.IDM.ISZR.RppVypisAgendu6.VysledekKodType.CHYBA, chyba.OdpovedInfo.Status.VysledekKod);
                Assert.Contains("A999", chyba.OdpovedInfo.Status.VysledekDetail[0].VysledekPopis);
            }
        }
    }

    public class LicenceTests
    {
        [Fact]
        public void OnlyTheBasicFeatureIsAllowedWithoutAReadableLicenceRecord()
        {
            ConnectionKeeper.Reset();
            Assert.True(LicenseHolder.IsFeatureLicensed(LicensedFeature.Basic));
            Assert.False(LicenseHolder.IsFeatureLicensed(LicensedFeature.IDM));

            // The IDM store from Syvafen.Core.dll.config gives the connection; the record itself is read over OLE DB.
            LicenseHolder.RefreshLicenseKey();
            Assert.StartsWith("Provider=SQLOLEDB.1;", ConnectionKeeper.ConnString);
            Assert.True(LicenseHolder.IsFeatureLicensed(LicensedFeature.Basic));
            Assert.False(LicenseHolder.IsFeatureLicensed(LicensedFeature.KZR));
            Assert.False(LicenseHolder.IsFeatureLicensed(LicensedFeature.IDM));
        }
    }
}
