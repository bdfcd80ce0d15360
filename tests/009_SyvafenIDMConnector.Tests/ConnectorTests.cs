using System;
using System.Collections.Generic;
using System.ServiceModel;
using System.ServiceModel.Description;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Xunit;

namespace Syvafen.IDM.Connector.Tests
{
    public class ConnectorTests
    {
        // The application codes granted in the IDM database to one domain account.
        private class GrantedApplications : AuthorizationFinder
        {
            public override List<string> FindApplicationKodesPermittedToUser(string domain, string login)
            {
                return domain == "CORP" && login == "jnovak" ? new List<string> { "UCA", "POK" } : new List<string>();
            }
        }

        private class Authorization : SubsystemAuthorization
        {
            public Authorization() : base(new GrantedApplications()) { }
        }

        private class Service : AuthService
        {
            public Service() : base(new Authorization()) { }
        }

        private static ServiceHost Host(out IAuthService client)
        {
            Uri address = new Uri("http://127.0.0.1:" + (20000 + new Random().Next(1000)) + "/IDM/AuthService");
            ServiceHost host = new ServiceHost(new Service(), address);
            host.Description.Behaviors.Find<ServiceBehaviorAttribute>().InstanceContextMode = InstanceContextMode.Single;
            host.AddServiceEndpoint(typeof(IAuthService), new BasicHttpBinding(), "");
            host.Open();
            client = new ChannelFactory<IAuthService>(new BasicHttpBinding(), new EndpointAddress(address)).CreateChannel();
            return host;
        }

        [Fact]
        public void ServiceAnswersItsVersionAndSingleSignOnQuestionsOverHttp()
        {
            IAuthService client;
            using (ServiceHost host = Host(out client))
            {
                Assert.Equal("Syvafen.IDM.Connector", client.ServiceInfo().NazevKomponenty);
                Assert.True(client.JeOpravnenProSubsystem("CORP", "jnovak", "FenixI"));
                Assert.True(client.JeOpravnenProAplikaci("CORP", "jnovak", "FenixI", "pok"));
                Assert.False(client.JeOpravnenProAplikaci("CORP", "jnovak", "FenixI", "MAJ"));
                Assert.False(client.JeOpravnenProSubsystem("CORP", "host", "FenixI"));
            }
        }

        [Fact]
        public void UnknownSubsystemAndUnreachableDatabaseComeBackAsFaults()
        {
            IAuthService client;
            using (ServiceHost host = Host(out client))
            {
                Assert.ThrowsAny<FaultException>(() => client.JeOpravnenProSubsystem("CORP", "jnovak", "Neznamy"));
                IAuthService again = new ChannelFactory<IAuthService>(new BasicHttpBinding(), host.BaseAddresses[0].ToString()).CreateChannel();
                // Login by name reads the employee from the IDM database (OLE DB, not available under Mono).
                Assert.ThrowsAny<FaultException>(() => again.AutentizacePodleJmenaHesla("jnovak", "heslo", 11));
            }
        }

        [Fact]
        public void IszrStateWithAnExpiredAisCertificateIsReportedNotThrown()
        {
            PrihlasovaciToken token = new PrihlasovaciToken(11) { Certifikat = Convert.FromBase64String("MIIBlTCB/wIBATANBgkqhkiG9w0BAQsFADARMQ8wDQYDVQQDDAZ0ZXN0Y2EwHhcNMjAwMTAxMDAwMDAwWhcNMjAwMjAxMDAwMDAwWjAWMRQwEgYDVQQDDAtBSVMtZXhwaXJlZDCBnzANBgkqhkiG9w0BAQEFAAOBjQAwgYkCgYEAsvvp6lNnKVgeZQQevZ4PZkv42dDviXhth9KSzJDQSESQSnNucE+HCw5BXfNcla2mJOcAAl19JKEqFovQhPsBNtGwR14qbcpFlsoaOamsydqWkHqaiC3IfQFvBEEO2h7T7k+BOILXQPsjh7398w7p3GbCkDNa6auDwAt05p9eYEECAwEAATANBgkqhkiG9w0BAQsFAAOBgQBAoP0EPxNS0syliS/NTAiCX1uM4jyNoZLQLuP/7sxfrFuIFM61YMnmJO+858/qeznPCDqtrZwMxB/uEdEgiE90YfmT2EjzvxjrzcQ6dqj+hP88NjVXU7GGy3wx0nR2u4GgCvTleunk82AmS+/fmb8yoe4FojjANFzdpgZSveIzwA==") };

            ISZRStatus stav = new AuthService().DejStavSluzebISZR(token, "A1", "CR1");

            Assert.False(stav.StavOK);
            Assert.Contains("nemá platný certifikát", stav.PopisStavu);
            Assert.Empty(stav.RegStatus);
        }
    }
}
