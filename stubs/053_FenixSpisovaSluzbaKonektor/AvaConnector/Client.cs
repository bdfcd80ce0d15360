// Stand-in for the vendor's AVA connector client and the core API connector, identity and multitenancy
// libraries (not served): the client calls 053 makes, sent as plain REST calls to the configured base URL.
using System;
using System.Collections.Generic;
using System.Net.Http;
using System.Threading.Tasks;
using Microsoft.Extensions.Logging;
using Microsoft.Extensions.Options;

namespace ASOL.Core.Identity.Options
{
    public class SsoAuthOptions
    {
        public string Audience { get; set; }
        public string ClientId { get; set; }
        public string Authority { get; set; }
        public string ClientSecret { get; set; }
        public bool RequireHttpsMetadata { get; set; }
    }
}

namespace ASOL.Core.Multitenancy
{
    public class TenantInfo
    {
        public TenantInfo(string id, string name) { Id = id; Name = name; }
        public string Id { get; }
        public string Name { get; }
    }

    public class TenantContext
    {
        public TenantInfo Tenant { get; set; }
    }
}

namespace ASOL.Core.ApiConnector
{
    public interface IRequestHeaderProvider
    {
        void AddHeaders(HttpRequestMessage request);
    }
}

namespace ASOL.FenixAvaConnector.Client.Options
{
    public class FenixAvaConnectorClientOptions
    {
        public string BaseUrl { get; set; }
    }
}

namespace ASOL.Core.ApiConnector.TokenProviders
{
    /// <summary>
    /// Gets a client-credentials token from the identity server named in the options (its token endpoint is
    /// Authority + "/connect/token") for the tenant of the context.
    /// </summary>
    public class ClientTokenProvider
    {
        private readonly ASOL.Core.Identity.Options.SsoAuthOptions _options;
        private readonly ASOL.Core.Multitenancy.TenantContext _tenant;

        public ClientTokenProvider(IOptions<ASOL.Core.Identity.Options.SsoAuthOptions> options, ASOL.Core.Multitenancy.TenantContext tenantContext)
        {
            _options = options.Value;
            _tenant = tenantContext;
        }

        public async Task<string> GetTokenAsync(HttpClient http)
        {
            var body = new FormUrlEncodedContent(new Dictionary<string, string>
            {
                ["grant_type"] = "client_credentials",
                ["client_id"] = _options.ClientId,
                ["client_secret"] = _options.ClientSecret,
                ["audience"] = _options.Audience,
                ["tid"] = _tenant?.Tenant?.Id ?? string.Empty,
            });
            var response = await http.PostAsync(_options.Authority.TrimEnd('/') + "/connect/token", body).ConfigureAwait(false);
            string text = await response.Content.ReadAsStringAsync().ConfigureAwait(false);
            if (!response.IsSuccessStatusCode)
                throw new Pathoschild.Http.Client.ApiException(response, text);
            return (string)Newtonsoft.Json.Linq.JObject.Parse(text)["access_token"];
        }
    }
}

namespace ASOL.FenixAvaConnector.Client
{
    using ASOL.Core.ApiConnector;
    using ASOL.Core.ApiConnector.TokenProviders;
    using ASOL.FenixAvaConnector.Client.Options;
    using ASOL.FenixAvaConnector.Contracts.AvaModels;
    using ASOL.FenixAvaConnector.Contracts.FenixModels;
    using Newtonsoft.Json;
    using Pathoschild.Http.Client;

    /// <summary>
    /// Client of the connector service: each call is one JSON request to BaseUrl + "api/v1/...", with the bearer
    /// token of the token provider; an error status is thrown as ApiException carrying the response body.
    /// </summary>
    public class FenixAvaConnectorClient
    {
        private readonly FenixAvaConnectorClientOptions _options;
        private readonly ClientTokenProvider _tokenProvider;
        private readonly IEnumerable<IRequestHeaderProvider> _headerProviders;
        private readonly HttpClient _http;
        private string _token;

        public FenixAvaConnectorClient(FenixAvaConnectorClientOptions options, ILogger<FenixAvaConnectorClient> logger, ClientTokenProvider tokenProvider, IEnumerable<IRequestHeaderProvider> headerProviders, HttpClient httpClient)
        {
            _options = options;
            _tokenProvider = tokenProvider;
            _headerProviders = headerProviders;
            _http = httpClient;
        }

        private async Task<T> SendAsync<T>(HttpMethod method, string path, object body = null)
        {
            if (_token == null)
                _token = await _tokenProvider.GetTokenAsync(_http).ConfigureAwait(false);
            var request = new HttpRequestMessage(method, _options.BaseUrl.TrimEnd('/') + "/api/v1/" + path);
            request.Headers.Authorization = new System.Net.Http.Headers.AuthenticationHeaderValue("Bearer", _token);
            foreach (var provider in _headerProviders)
                provider.AddHeaders(request);
            if (body != null)
                request.Content = new StringContent(JsonConvert.SerializeObject(body), System.Text.Encoding.UTF8, "application/json");
            var response = await _http.SendAsync(request).ConfigureAwait(false);
            string text = await response.Content.ReadAsStringAsync().ConfigureAwait(false);
            if (!response.IsSuccessStatusCode)
                throw new ApiException(response, text);
            if (response.StatusCode == System.Net.HttpStatusCode.NoContent || string.IsNullOrEmpty(text))
                return default;
            return JsonConvert.DeserializeObject<T>(text);
        }

        private static string Q(object value) => Uri.EscapeDataString(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));

        public Task<DocumentPutInFolderModel> PutDocumentInFolder(int documentId, int folderId, decimal fenixIco)
            => SendAsync<DocumentPutInFolderModel>(HttpMethod.Put, $"documents/{documentId}/folder/{folderId}?fenixIco={Q(fenixIco)}");

        public Task<FolderModelDetail> GetSpisDetail(string folderName, decimal fenixIco)
            => SendAsync<FolderModelDetail>(HttpMethod.Get, $"folders/detail?name={Q(folderName)}&fenixIco={Q(fenixIco)}");

        public Task<List<FolderModelDetail>> GetFolders(FolderFilterRequest filter)
            => SendAsync<List<FolderModelDetail>>(HttpMethod.Post, "folders/filter", filter);

        public Task<List<ExternalFileModel>> GetListFiles(int recordId, string tableName)
            => SendAsync<List<ExternalFileModel>>(HttpMethod.Get, $"files?recordId={recordId}&table={Q(tableName)}");

        public Task<ExternalFileModel> GetExternalFile(int fileId, int documentId, string tableName, string storage)
            => SendAsync<ExternalFileModel>(HttpMethod.Get, $"files/{fileId}?documentId={documentId}&table={Q(tableName)}&storage={Q(storage)}");

        public Task<ExternalFileModel> GetExternalFileNastaveni(int fileId, int documentId, string tableName, string storage)
            => SendAsync<ExternalFileModel>(HttpMethod.Get, $"files/{fileId}/settings?documentId={documentId}&table={Q(tableName)}&storage={Q(storage)}");

        public Task<byte[]> GetExternalRecordBlob(string dmsRowId)
            => SendAsync<byte[]>(HttpMethod.Get, $"blobs/{Q(dmsRowId)}");

        public Task<bool?> PublishOrganizationAsync(int idEkoSub)
            => SendAsync<bool?>(HttpMethod.Post, $"organizations/{idEkoSub}/publish");

        public async Task<List<OrganizationModel>> GetOrganizationsAsync(decimal fenixIco)
            => await SendAsync<List<OrganizationModel>>(HttpMethod.Get, $"organizations?fenixIco={Q(fenixIco)}").ConfigureAwait(false) ?? new List<OrganizationModel>();

        public Task<bool?> PublishDocumentAsync(int essDokumentId, decimal fenixIco)
            => SendAsync<bool?>(HttpMethod.Post, $"documents/{essDokumentId}/publish?fenixIco={Q(fenixIco)}");

        public Task<bool?> DeleteDocumentAsync(int essDokumentId, decimal fenixIco)
            => SendAsync<bool?>(HttpMethod.Delete, $"documents/{essDokumentId}?fenixIco={Q(fenixIco)}");

        public Task<bool?> PublishFileAsync(int essSouborId, decimal fenixIco)
            => SendAsync<bool?>(HttpMethod.Post, $"files/{essSouborId}/publish?fenixIco={Q(fenixIco)}");

        public Task<bool?> CreateDispatchAsync(FenixDispatchCreateRequestModel dispatch)
            => SendAsync<bool?>(HttpMethod.Post, "dispatches", dispatch);

        public Task<bool?> PublishSubjectAsync(int essSubjektVazbaId, FenixSubjectModelPublish subject)
            => SendAsync<bool?>(HttpMethod.Post, $"subjects/{essSubjektVazbaId}/publish", subject);
    }
}
