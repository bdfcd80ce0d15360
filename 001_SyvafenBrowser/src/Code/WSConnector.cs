/*
 * Reads the IDM and KZR endpoint addresses from the web configuration's service section, then
 * builds and probes WCF clients for both. ConnectToWebServices must succeed for IDM before KZR is
 * tried, and only the full Connected state lets GetToken obtain a login token. That token comes
 * either from domain credentials or from login and password, and KzrLoginToken converts it to the
 * type the KZR factory methods take. Callers such as ZRData therefore connect, authorize, then
 * read KzrLoginToken on every factory call.
 */
using Syvafen.Browser.IdmService;
using Syvafen.Browser.KzrService;
using System;
using System.Runtime.Serialization;
using System.ServiceModel;
using System.ServiceModel.Configuration;
using System.Web.Configuration;

namespace Syvafen.Browser.Code
{
    public class WSConnector
    {
        /// <summary>
        /// Absolute URI of the first endpoint of each configured service, set once in the
        /// constructor.
        /// </summary>
        private readonly string _urlIdm;
        private readonly string _urlKzr;

        /// <summary>
        /// Written only when ConnectToWebServices finishes without an error path, so after a failed
        /// probe it keeps its previous value.
        /// </summary>
        public WsConnectionState ConnectionState { get; set; }

        public AuthServiceClient AuthService;

        public FactoryClient FactoryService;

        /// <summary>
        /// Null until GetToken runs with ConnectionState equal to Connected.
        /// </summary>
        public IdmService.PrihlasovaciToken LoginToken { get; set; }

        /// <summary>
        /// LoginToken as the KZR service (039 IFactory) takes it: the IDM service's answer read over into the
        /// service's own token class, which has the same data contract.
        /// </summary>
        public Syvafen.IDM.Business.PrihlasovaciToken KzrLoginToken
        {
            // Each read builds a new object; a null LoginToken makes GetType throw
            // NullReferenceException.
            get
            {
                var stream = new System.IO.MemoryStream();
                new DataContractSerializer(LoginToken.GetType()).WriteObject(stream, LoginToken);
                // WriteObject leaves the stream at its end, so without rewinding ReadObject would
                // find no data.
                stream.Position = 0;
                return (Syvafen.IDM.Business.PrihlasovaciToken)new DataContractSerializer(typeof(Syvafen.IDM.Business.PrihlasovaciToken)).ReadObject(stream);
            }
        }

        public WSConnector()
        {
            try
            {
                ServicesSection sectionCol = (ServicesSection)
                    WebConfigurationManager.GetSection("system.serviceModel/services");
                _urlIdm = sectionCol.Services["WsIDM"].Endpoints[0].Address.AbsoluteUri;
                _urlKzr = sectionCol.Services["WsKZR"].Endpoints[0].Address.AbsoluteUri;
            }
            catch (Exception ex)
            {
                // A missing section or a missing WsIDM or WsKZR service entry lands here. The new
                // exception carries ex.InnerException, not ex, as its inner exception.
                throw new Exception("Nepodařilo se načíst konfiguraci webových služeb!!!", ex.InnerException);
            }
        }

        public WsConnectionState ConnectToWebServices()
        {
            WsConnectionState connectionStatus = WsConnectionState.NotConnected;

            // With no IDM address the status stays NotConnected, which also skips the KZR step
            // below.
            if (!string.IsNullOrEmpty(_urlIdm))
            {
                try
                {
                    AuthService =
                        new AuthServiceClient(
                            _DejBasicHttpBinding(_urlIdm),
                            new EndpointAddress(_urlIdm));
                    
                    // ServiceInfo serves as the reachability probe: a null answer leaves
                    // NotConnected.
                    if (AuthService.ServiceInfo() != null) connectionStatus = WsConnectionState.ConnectedOnlyIdm;
                }
                catch (Exception)
                {
                    connectionStatus = WsConnectionState.ErrorConnectingIdm;
                    // Returning here skips the assignment to ConnectionState at the end.
                    return connectionStatus;
                }
            }

            if (_urlKzr != string.Empty && connectionStatus == WsConnectionState.ConnectedOnlyIdm)
            {
                try
                {
                    FactoryService = new FactoryClient(_DejBasicHttpBinding(_urlKzr), new EndpointAddress(_urlKzr));
                    if (FactoryService.ServiceInfo() != null) connectionStatus = WsConnectionState.Connected;
                }
                catch(Exception)
                {
                    connectionStatus = WsConnectionState.ErrorConnectingKzr;
                    return connectionStatus;
                }
            }

            ConnectionState = connectionStatus;
            return connectionStatus;
        }

        public void DomainAuthorizationToWebservices(string domain, string username, int aisCode)
        {
            GetToken(true, domain, username, aisCode);
        }

        public void UserAuthorizationToWebservices(string login, string password, int aisCode)
        {
            GetToken(false, login, password, aisCode);
        }

        private void GetToken(bool activeDirectory, string domainOrLogin, string usernameOrPassword, int aisCode)
        {
            // Reconnects only when a client object is missing; if both exist but the state is not
            // Connected, nothing is fetched and LoginToken stays unchanged.
            if (AuthService == null || FactoryService == null)
            {
                ConnectToWebServices();
            }
            if (ConnectionState == WsConnectionState.Connected)
            {
                if (AuthService == null)
                {
                    throw new ArgumentNullException("AuthService", "Komunikační objekt s webovou službou IDM AuthService není k dispozici.");
                }

                LoginToken = activeDirectory
                    ? AuthService.AutentizacePodleActiveDir(domainOrLogin, usernameOrPassword, aisCode)
                    : AuthService.AutentizacePodleJmenaHesla(domainOrLogin, usernameOrPassword, aisCode);
            }
        }

        /// <summary>
        /// vrati instanci basicHttpBinding; adresa https dostane zabezpeceni transportu (TLS)
        /// </summary>
        private BasicHttpBinding _DejBasicHttpBinding(string url)
        {
            // MaxMessageSizeKB is read in kilobytes: "1024" gives 1048576 bytes, and a missing key
            // gives 524288 (512 KB). A non-numeric value makes Convert.ToInt32 throw
            // FormatException.
            string max = WebConfigurationManager.AppSettings["MaxMessageSizeKB"];

            int maxMessage = max == null ? 524288 : Convert.ToInt32(max) * 1024;

            return new BasicHttpBinding(new Uri(url).Scheme == Uri.UriSchemeHttps ? BasicHttpSecurityMode.Transport : BasicHttpSecurityMode.None)
            {
                SendTimeout = TimeSpan.MaxValue,
                MaxReceivedMessageSize = maxMessage,
                MaxBufferSize = maxMessage,
                MaxBufferPoolSize = maxMessage,
                ReaderQuotas =
                {
                    MaxDepth = 32,
                    MaxStringContentLength = 8192,
                    MaxArrayLength = 16384,
                    MaxBytesPerRead = 4096,
                    MaxNameTableCharCount = 16384
                },
                MessageEncoding = WSMessageEncoding.Text,
                Security =
                    {
                        Transport = { ClientCredentialType = HttpClientCredentialType.None },
                    }
            };            
        }
    }
}
