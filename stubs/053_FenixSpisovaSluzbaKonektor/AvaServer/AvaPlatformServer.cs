// Local replacement for the records-service platform (AVA), an outside server: it answers the calls the connector
// makes before any platform job, on 127.0.0.1 over HTTP. OpenID discovery names the token endpoint; the token
// endpoint checks the client credentials (HTTP Basic) and the tenant against those it was started with and issues
// a random bearer token; the licence endpoint accepts only a token it issued and, as a licence server stand-in,
// always refuses the licence (403).
using System;
using System.Collections.Concurrent;
using System.Net;
using System.Text;
using System.Threading;
using Newtonsoft.Json;

namespace AvaServer
{
    public class AvaPlatformServer : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        private readonly string _clientId, _clientSecret, _tenantId;
        private readonly ConcurrentDictionary<string, bool> _tokens = new ConcurrentDictionary<string, bool>();

        public string BaseUrl { get; }

        public AvaPlatformServer(int port, string clientId, string clientSecret, string tenantId)
        {
            _clientId = clientId;
            _clientSecret = clientSecret;
            _tenantId = tenantId;
            BaseUrl = $"http://127.0.0.1:{port}/";
            _listener.Prefixes.Add(BaseUrl);
        }

        public void Start()
        {
            _listener.Start();
            new Thread(Loop) { IsBackground = true }.Start();
        }

        private void Loop()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try { context = _listener.GetContext(); }
                catch (Exception) { return; }
                try { Handle(context); }
                catch (Exception ex) { Write(context.Response, 500, ex.Message); }
            }
        }

        private void Handle(HttpListenerContext context)
        {
            var request = context.Request;
            string path = request.Url.AbsolutePath.TrimEnd('/');
            if (request.HttpMethod == "GET" && path == "/api/asol/idp/.well-known/openid-configuration")
            {
                Write(context.Response, 200, JsonConvert.SerializeObject(new { issuer = BaseUrl + "api/asol/idp", token_endpoint = BaseUrl + "api/asol/idp/connect/token" }));
            }
            else if (request.HttpMethod == "POST" && path == "/api/asol/idp/connect/token")
            {
                string body;
                using (var reader = new System.IO.StreamReader(request.InputStream, Encoding.UTF8))
                    body = reader.ReadToEnd();
                var form = System.Web.HttpUtility.ParseQueryString(body);
                string credentials = "";
                string header = request.Headers["Authorization"] ?? "";
                if (header.StartsWith("Basic "))
                    credentials = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6)));
                if (form["grant_type"] != "client_credentials" || credentials != _clientId + ":" + _clientSecret || form["tid"] != _tenantId)
                {
                    Write(context.Response, 401, JsonConvert.SerializeObject(new { error = "invalid_client" }));
                    return;
                }
                string token = Guid.NewGuid().ToString("N");
                _tokens[token] = true;
                Write(context.Response, 200, JsonConvert.SerializeObject(new { access_token = token, token_type = "Bearer", expires_in = 3600 }));
            }
            else if (request.HttpMethod == "GET" && path == "/api/asol/idm/api/v1/Licenses/IsValid")
            {
                string header = request.Headers["Authorization"] ?? "";
                if (!header.StartsWith("Bearer ") || !_tokens.ContainsKey(header.Substring(7)))
                    Write(context.Response, 401, "");
                else
                    Write(context.Response, 403, JsonConvert.SerializeObject(new { applicationCode = request.QueryString["applicationCode"], valid = false }));
            }
            else
            {
                Write(context.Response, 404, "");
            }
        }

        private static void Write(HttpListenerResponse response, int status, string text)
        {
            response.StatusCode = status;
            byte[] data = Encoding.UTF8.GetBytes(text);
            response.ContentType = "application/json";
            response.ContentLength64 = data.Length;
            response.OutputStream.Write(data, 0, data.Length);
            response.Close();
        }

        public void Dispose()
        {
            _listener.Close();
        }
    }

    public static class Program
    {
        /// <summary>AvaServer.exe port clientId clientSecret tenantId</summary>
        public static void Main(string[] args)
        {
            using (var server = new AvaPlatformServer(int.Parse(args[0]), args[1], args[2], args[3]))
            {
                server.Start();
                Console.WriteLine("AVA replacement listening on " + server.BaseUrl);
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
