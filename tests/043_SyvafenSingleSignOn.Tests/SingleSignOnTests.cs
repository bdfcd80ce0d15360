using System;
using System.Collections.Generic;
using System.ServiceModel;
using System.ServiceModel.Description;
using Microsoft.Win32;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.SingleSignOn;
using Xunit;

namespace Syvafen.SingleSignOn.Tests
{
    public class SystemAuthorizerTests
    {
        // Records the questions the authorizer puts to the IDM service and answers with a fixed value.
        private class RecordingService : ISingleSignOnService
        {
            public readonly List<string> Calls = new List<string>();
            public bool Answer;
            public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsystem)
            {
                Calls.Add(domena + "|" + domenovyLogin + "|" + subsystem);
                return Answer;
            }
            public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsystem, string application)
            {
                Calls.Add(domena + "|" + domenovyLogin + "|" + subsystem + "|" + application);
                return Answer;
            }
            public string GetSummary(string subsystem) { return ""; }
        }

        private static string SubsystemKey(string subsystem)
        {
            return RegistryConfigurationPolicy.RootKeyName + @"\Helios\" + subsystem;
        }

        [Fact]
        public void RegistrySettingsDecideWhetherTheServiceIsAskedAndTheSubsystemLevelWins()
        {
            string required = "Ucetnictvi" + Guid.NewGuid().ToString("N");
            string optional = "Sklad" + Guid.NewGuid().ToString("N");
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubsystemKey(required)))
            {
                key.SetValue("MustUseIdm", "1");
                key.SetValue("ServiceUrl", "http://127.0.0.1:1/IDM");
            }
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(SubsystemKey(optional)))
            {
                key.SetValue("MustUseIdm", "true");
            }
            try
            {
                HeliosSystemConfiguration configuration = new HeliosSystemConfiguration();
                Assert.Equal("http://127.0.0.1:1/IDM", configuration.FindSubsystemConfiguration(required).ServiceUrl);

                RecordingService service = new RecordingService { Answer = false };
                SystemAuthorizer authorizer = new SystemAuthorizer(configuration, service);
                string user = new UserDomainNameParts(authorizer.CurrentWindowsUserName).UserName;

                Assert.True(authorizer.MustUseIdm(required));
                Assert.False(authorizer.IsSubsystemPermitted(required));
                Assert.False(authorizer.IsApplicationPermitted(required, "Faktury"));
                Assert.Equal(new[] { "|" + user + "|" + required, "|" + user + "|" + required + "|Faktury" }, service.Calls);

                // Only "1" switches IDM on, so this subsystem is allowed without asking the service.
                Assert.False(authorizer.MustUseIdm(optional));
                Assert.True(authorizer.IsSubsystemPermitted(optional));
                Assert.Equal(2, service.Calls.Count);
            }
            finally
            {
                Registry.LocalMachine.DeleteSubKeyTree(SubsystemKey(required));
                Registry.LocalMachine.DeleteSubKeyTree(SubsystemKey(optional));
            }
        }

        [Fact]
        public void ComCreatedAuthorizerWithoutSettingsNamesTheMissingPropertyAndBadNamesAreRefused()
        {
            SystemAuthorizer bare = new SystemAuthorizer();
            InvalidOperationException ex = Assert.Throws<InvalidOperationException>(() => bare.MustUseIdm("Mzdy"));
            Assert.Equal("Vlastnost Configuration má hodnotu Nothing.", ex.Message);
            Assert.Throws<ArgumentNullException>(() => bare.IsSubsystemPermitted(" "));
            Assert.Throws<ArgumentNullException>(() => bare.IsApplicationPermitted("Mzdy", ""));
            Assert.Throws<ArgumentException>(() => new UserDomainNameParts(@"a\b\c"));
            Assert.Equal("CORP", new UserDomainNameParts(@"CORP\jnovak").DomainName);
        }
    
    }

    public class IdmServiceTests
    {
        // The application codes granted in the IDM database to one domain account.
        private class GrantedApplications : AuthorizationFinder
        {
            public override List<string> FindApplicationKodesPermittedToUser(string domain, string login)
            {
                return login == "jnovak" ? new List<string> { "UCA" } : new List<string>();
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

        [Fact]
        public void HostAsksTheIdmWebServiceAtTheRegisteredUrl()
        {
            Uri address = new Uri("http://127.0.0.1:" + (21000 + new Random().Next(1000)) + "/IDM/AuthService");
            string key = RegistryConfigurationPolicy.RootKeyName + @"\Helios\FenixI";
            using (ServiceHost host = new ServiceHost(new Service(), address))
            {
                host.Description.Behaviors.Find<ServiceBehaviorAttribute>().InstanceContextMode = InstanceContextMode.Single;
                host.AddServiceEndpoint(typeof(Syvafen.IDM.Connector.IAuthService), new BasicHttpBinding(), "");
                host.Open();
                using (RegistryKey settings = Registry.LocalMachine.CreateSubKey(key))
                {
                    settings.SetValue("ServiceUrl", address.ToString());
                }
                try
                {
                    IdmSingleSignOnService service = new IdmSingleSignOnService(new HeliosSystemConfiguration());
                    Assert.True(service.JeOpravnenProSubsystem("CORP", "jnovak", "FenixI"));
                    Assert.True(service.JeOpravnenProAplikaci("CORP", "jnovak", "FenixI", "UCA"));
                    Assert.False(service.JeOpravnenProAplikaci("CORP", "jnovak", "FenixI", "MAJ"));
                    Assert.False(service.JeOpravnenProSubsystem("CORP", "pavel", "FenixI"));
                    Assert.StartsWith("Komponenta: Syvafen.IDM.Connector", service.GetSummary("FenixI"));
                }
                finally
                {
                    Registry.LocalMachine.DeleteSubKeyTree(key);
                }
            }
        }
    }
}
