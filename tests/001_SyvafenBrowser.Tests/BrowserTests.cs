using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using System.Web.Routing;
using Syvafen.Browser.Code;
using Syvafen.Browser.Controllers;
using Syvafen.KZR.Connector.Business;
using Syvafen.Browser.Models;
using Xunit;

namespace Syvafen.Browser.Tests
{
    public class BrowserTests
    {
        private class TestSession : HttpSessionStateBase
        {
            public readonly Dictionary<string, object> Values = new Dictionary<string, object>();
            public override object this[string name]
            {
                get { object v; return Values.TryGetValue(name, out v) ? v : null; }
                set { Values[name] = value; }
            }
            public override void RemoveAll() { Values.Clear(); }
        }

        private class TestContext : HttpContextBase
        {
            public readonly TestSession TestSessionState = new TestSession();
            public override HttpSessionStateBase Session { get { return TestSessionState; } }
        }

        private static T WithContext<T>(T controller, TestContext context) where T : Controller
        {
            controller.ControllerContext = new ControllerContext(context, new RouteData(), controller);
            return controller;
        }

        private static IEnumerable<string> Errors(Controller controller)
        {
            return controller.ModelState.Values.SelectMany(s => s.Errors).Select(e => e.ErrorMessage);
        }

        [Fact]
        public void SignInPage_ReadsTheAisCodeFromTheIdmDatabase_AndShowsItsError()
        {
            var controller = WithContext(new AccountController(), new TestContext());
            var result = Assert.IsType<ViewResult>(controller.LogOn());
            Assert.IsType<LogOnModel>(result.Model);
            // Mono has no OLE DB: the page reaches the IDM database call and shows its error.
            Assert.Contains("Chyba při čtení dat z databáze", Errors(controller));
        }

        [Fact]
        public void SignIn_WithFailedChecks_ShowsTheFormAgainAndLeavesTheSessionEmpty()
        {
            var context = new TestContext();
            var controller = WithContext(new AccountController(), context);
            var result = Assert.IsType<ViewResult>(controller.LogOn(new LogOnModel { UserName = "novak", Password = "x" }, null));
            Assert.NotEmpty(Errors(controller));
            Assert.Empty(context.TestSessionState.Values);
        }

        [Fact]
        public void SignOut_ClearsTheSessionAndReturnsToSignIn()
        {
            var context = new TestContext();
            context.TestSessionState["wsConnector"] = "connector";
            context.TestSessionState["OVM"] = "Obec";
            var result = Assert.IsType<RedirectToRouteResult>(WithContext(new AccountController(), context).LogOff());
            Assert.Empty(context.TestSessionState.Values);
            Assert.Equal("LogOn", result.RouteValues["action"]);
            Assert.Equal("Account", result.RouteValues["controller"]);
        }

        [Fact]
        public void Searches_WithoutSignIn_RedirectToSignIn()
        {
            var home = WithContext(new HomeController(), new TestContext());
            foreach (ActionResult r in new ActionResult[] { home.RobMain(new FiltrRob()), home.RosMain(new FiltrRos(), null),
                         home.RuianDetail(1), home.AiseoMain(new FiltrAiseo(), null) })
                Assert.Equal("LogOn", Assert.IsType<RedirectToRouteResult>(r).RouteValues["action"]);
        }

        [Fact]
        public void Gateway_Unreachable_GivesTheIdmConnectionError()
        {
            // Outside ASP.NET the constructor cannot read Web.config: the addresses it would read are set as it sets
            // them, pointing at a port on this machine where nothing listens.
            var connector = (WSConnector)System.Runtime.Serialization.FormatterServices.GetUninitializedObject(typeof(WSConnector));
            foreach (string field in new[] { "_urlIdm", "_urlKzr" })
                typeof(WSConnector).GetField(field, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                    .SetValue(connector, "http://127.0.0.1:9/");
            Assert.Equal(WsConnectionState.ErrorConnectingIdm, connector.ConnectToWebServices());
            Assert.Null(connector.LoginToken);
            // An https address is called over TLS, not refused for its scheme.
            typeof(WSConnector).GetField("_urlIdm", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance)
                .SetValue(connector, "https://127.0.0.1:9/");
            Assert.Equal(WsConnectionState.ErrorConnectingIdm, connector.ConnectToWebServices());
            Assert.Equal(System.ServiceModel.BasicHttpSecurityMode.Transport,
                ((System.ServiceModel.BasicHttpBinding)connector.AuthService.Endpoint.Binding).Security.Mode);
        }

        [Fact]
        public void KzrService_AnswersTheBrowsersClientAndToken()
        {
            // The KZR service (039) on this machine, hosted as its host example does; the browser's client calls it with
            // the IDM login token read over into the service's token class.
            var listener = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0);
            listener.Start();
            var address = new Uri("http://127.0.0.1:" + ((System.Net.IPEndPoint)listener.LocalEndpoint).Port + "/KZR/KZRService");
            listener.Stop();
            Type service = typeof(Syvafen.KZR.Connector.IFactory).Assembly.GetType("Syvafen.KZR.Connector.KZRService", true);
            using (var host = new System.ServiceModel.ServiceHost(service, address))
            {
                host.AddServiceEndpoint(typeof(Syvafen.KZR.Connector.IFactory), new System.ServiceModel.BasicHttpBinding(), "");
                host.Open();
                var client = new Syvafen.Browser.KzrService.FactoryClient(new System.ServiceModel.BasicHttpBinding(), new System.ServiceModel.EndpointAddress(address));
                Assert.NotNull(client.ServiceInfo());

                var connector = (WSConnector)System.Runtime.Serialization.FormatterServices.GetUninitializedObject(typeof(WSConnector));
                connector.LoginToken = new Syvafen.Browser.IdmService.PrihlasovaciToken { KodAis = 456, IdZamestnanec = 7,
                    StavAutentizace = Syvafen.Browser.IdmService.enStavAutentizace.UspesnePrihlaseni };
                var token = connector.KzrLoginToken;
                Assert.Equal(456, token.KodAis);
                Assert.Equal(7, token.IdZamestnanec);
                Assert.Equal(Syvafen.IDM.Business.enStavAutentizace.UspesnePrihlaseni, token.StavAutentizace);
                // The service first checks the employee's rights in the IDM database: Mono has no OLE DB, so the answer
                // carries that error in its status.
                RuianNetAdresa adresa = client.RuianCtiPrvekAdresniMisto(token, "A1", "C1", "duvod", 12345, Syvafen.KZR.Connector.enFormatAdresy.Polozkovy, "APP", true);
                Assert.Equal(Syvafen.KZR.Connector.enStav.ChybaObecna, adresa.Status.Stav);
                Assert.Contains("OleDb", adresa.Status.PopisStavu);
                client.Close();
            }
        }

        [Fact]
        public void CodeTables_TurnRegisterCodesIntoText()
        {
            Assert.Equal("Hlavní město Praha", InputItems.GetOkres(3100));
            Assert.Null(InputItems.GetOkres(null));
            Assert.Throws<KeyNotFoundException>(() => InputItems.GetObec(999999));
        }

        [Fact]
        public void Documents_AnswerFromTheRegister_MapToNumberAndValidity()
        {
            var doklady = new[]
            {
                new RobNetDoklad { DruhDokladu = "ID", CisloDokladu = "123456789" },
                new RobNetDoklad { DruhDokladu = "P", CisloDokladu = "P111", PlatnostDo = new DateTime(2030, 3, 5) },
            };
            Assert.Equal("123456789", InputItems.GetDoklad(doklady, "ID"));
            Assert.Equal("5.3.2030", InputItems.GetPlatnost(doklady, "P"));
            Assert.Equal(string.Empty, InputItems.GetPlatnost(doklady, "ID"));
        }
    }
}
