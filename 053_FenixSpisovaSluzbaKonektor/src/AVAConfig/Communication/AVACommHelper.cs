/*
 * Connects to an AVA server over HTTP using the OAuth2 client-credentials flow. It reads the token
 * endpoint from the server's OpenID configuration, obtains an access token with Basic client
 * authentication and installs that token as the default Authorization header of the helper's
 * single HttpClient. AuthenticateAsync must succeed before SendRequestAsync, while
 * HasIntegratorLicenseAsync authenticates on its own when no token is held. Failed steps mostly
 * return false or null and leave a user-facing message for GetErrorMessage; missing authentication
 * throws InvalidOperationException.
 */
#region Import
using Newtonsoft.Json.Linq;
using System.Net;
using System.Text;
#endregion
namespace AVAConfig.Communication
{
    internal class AVACommHelper
    {
        #region Properties
        /// <summary>
        /// One client per helper; AuthenticateAsync rewrites its
        /// DefaultRequestHeaders.Authorization, so every request sent through this instance carries
        /// the current credentials.
        /// </summary>
        private readonly HttpClient _httpClient;
        private readonly string _hostname;
        private readonly string _clientId;
        private readonly string _clientSecret;
        private readonly string _tenantId;
        /// <summary>
        /// An empty value is how SendRequestAsync and HasIntegratorLicenseAsync tell that
        /// authentication has not happened yet.
        /// </summary>
        private string _httpToken;
        /// <summary>
        /// Cached after the first successful discovery, so later AuthenticateAsync calls skip the
        /// discovery request.
        /// </summary>
        private string? _tokenEndpoint;
        /// <summary>
        /// Holds the text of the most recent failure from any method; nothing in the class resets
        /// it after a later success.
        /// </summary>
        private string? _errorMessage;
        #endregion
        public AVACommHelper(string hostname, string clientId, string clientSecret, string tenantId, TimeSpan? httpTimeout = default)
        {
            _hostname = hostname;
            _clientId = clientId;
            _clientSecret = clientSecret;
            _tenantId = tenantId;

            _httpClient = new HttpClient();

            // Set timeout if specified
            if (httpTimeout != null && httpTimeout.HasValue)
            {
                // Without a value the HttpClient keeps its own default timeout.
                _httpClient.Timeout = httpTimeout.Value;
            }
        }

        private async Task<string?> GetTokenEndpointAsync()
        {
            // Trailing slashes are trimmed from the hostname so that a hostname ending in "/" does
            // not produce a double slash before the discovery path.
            string discoveryUrl = _hostname.TrimEnd('/') + "/api/asol/idp/.well-known/openid-configuration";
            HttpResponseMessage response = await _httpClient.GetAsync(discoveryUrl);

            if (!response.IsSuccessStatusCode)
            {
                Console.WriteLine($"Failed to retrieve OpenID configuration. Status code: {response.StatusCode}");
                _errorMessage = $"Nepodařilo se kontaktovat server AVA. Chyba: {response.StatusCode}";
                // Only 404 and 500 add the hint to check that the server is reachable; other
                // status codes keep the shorter message set just above.
                if (response.StatusCode == HttpStatusCode.NotFound || response.StatusCode == HttpStatusCode.InternalServerError)
                {
                    _errorMessage = $"Nepodařilo se kontaktovat server AVA. Chyba: {response.StatusCode}.{Environment.NewLine}Zkontrolujte, zda je server dostupný.";
                }
                return null;
            }

            string responseBody = await response.Content.ReadAsStringAsync();
            // JObject.Parse throws on a body that is not JSON, while a missing "token_endpoint"
            // field only makes the method return null.
            JObject config = JObject.Parse(responseBody);

            return config["token_endpoint"]?.ToString();
        }

        public async Task<bool> AuthenticateAsync()
        {
            // Discovery runs only while no endpoint is cached; a failed discovery leaves the field
            // empty, so the next call tries again.
            if (string.IsNullOrEmpty(_tokenEndpoint))
            {
                _tokenEndpoint = await GetTokenEndpointAsync();
                if (string.IsNullOrEmpty(_tokenEndpoint))
                {
                    _errorMessage = "Nepodařilo se získat URL endpointu pro přihlášení k AVA.";
                    return false;
                }
            }

            // The Basic credential is the UTF-8 bytes of "clientId:clientSecret" encoded as
            // base64.
            string authHeader = Convert.ToBase64String(Encoding.UTF8.GetBytes($"{_clientId}:{_clientSecret}"));
            _httpClient.DefaultRequestHeaders.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue("Basic", authHeader);

            // Form body: the client_credentials grant, the tenant id under the field name "tid",
            // and an empty scope.
            var requestBody = new FormUrlEncodedContent(new[]
            {
                new KeyValuePair<string, string>("grant_type", "client_credentials"),
                new KeyValuePair<string, string>("tid", _tenantId),
                new KeyValuePair<string, string>("scope", string.Empty),
            });

            HttpResponseMessage response = await _httpClient.PostAsync(_tokenEndpoint, requestBody);

            if (!response.IsSuccessStatusCode)
            {
                _errorMessage = $"Nepodařilo se získat přihlašovací token. Chyba: {response.StatusCode}.{Environment.NewLine}Je možné, že je špatně vyplněný ClientId, ClientSecret nebo TenantId.";
                return false;
            }

            string responseBody = await response.Content.ReadAsStringAsync();
            var tokenResponse = JObject.Parse(responseBody);
            _httpToken = tokenResponse["access_token"]?.ToString();
            string? tokenType = tokenResponse["token_type"]?.ToString();
            // Both fields are required because the token type becomes the authorization scheme and
            // the token becomes its parameter.
            if (string.IsNullOrEmpty(_httpToken) || string.IsNullOrEmpty(tokenType))
            {
                _errorMessage = $"Nepodařilo se získat přihlašovací token. Chyba: {response.StatusCode}.{Environment.NewLine}Je možné, že je špatně vyplněný ClientId, ClientSecret nebo TenantId.";
                return false;
            }
            // The scheme comes from the server's response (for example "Bearer"), so it is not
            // hard-coded here.
            _httpClient.DefaultRequestHeaders.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue(tokenType, _httpToken);

            return true;
        }

        /// <summary>
        /// Returns the raw response without checking its status, so the caller decides what counts
        /// as success; it throws only when no token has been obtained.
        /// </summary>
        public async Task<HttpResponseMessage> SendRequestAsync(HttpMethod method, string endpoint, HttpContent? content = null)
        {
            if (string.IsNullOrEmpty(_httpToken))
            {
                throw new InvalidOperationException("No authentication token available. Please call AuthenticateAsync first.");
            }

            // Build the full request URL
            string requestUrl = _hostname.TrimEnd('/') + "/" + endpoint.TrimStart('/');

            var request = new HttpRequestMessage(method, requestUrl)
            {
                Content = content
            };

            // Send the HTTP request
            return await _httpClient.SendAsync(request);
        }

        /// <summary>
        /// Authenticates lazily and throws InvalidOperationException if that fails; the license
        /// counts as valid only for status 204, so any other code, including 200, yields false.
        /// </summary>
        public async Task<bool> HasIntegratorLicenseAsync()
        {
            // Ensure authentication is done first
            if (string.IsNullOrEmpty(_httpToken))
            {
                bool authenticated = await AuthenticateAsync();
                if (!authenticated)
                {
                    throw new InvalidOperationException("Authentication failed. Unable to obtain access token.");
                }
            }

            // Validate the license
            var response = await SendRequestAsync(HttpMethod.Get, "api/asol/idm/api/v1/Licenses/IsValid?applicationCode=ASOLEU-IntegratorESSL-AP-");
            
            // API vrací 204 No Content, když je licence platná.
            bool hasLicense = response.StatusCode == HttpStatusCode.NoContent;
            
            if (!hasLicense)
            {
                _errorMessage = "Nemáte aktivovanou licenci pro integraci s AVA.";
            }
            
            return hasLicense;
        }

        /// <summary>
        /// May return null when no failure has occurred yet.
        /// </summary>
        public string GetErrorMessage()
        {
            return _errorMessage;
        }
    }
}
