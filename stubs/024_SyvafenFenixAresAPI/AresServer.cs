// STAND-IN for the ARES register's REST API (ares.gov.cz/ekonomicke-subjekty-v-be/rest/), which can't be
// called from here. It answers on http://127.0.0.1:<port>/ from the subjects and trade-licence records it
// holds (ares.json): GET ekonomicke-subjekty/{ico}, POST ekonomicke-subjekty/vyhledat (by part of the
// trade name) and GET ekonomicke-subjekty-rzp/{ico}. An ICO that is not 8 digits gets 400, one it does
// not hold 404. Start: AresStub.exe <port> [data file]
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace AresStub
{
    public sealed class AresServer : IDisposable
    {
        private readonly HttpListener _listener = new HttpListener();
        private readonly JObject _data;

        public AresServer(int port, string dataFile)
        {
            _data = JObject.Parse(File.ReadAllText(dataFile));
            Url = $"http://127.0.0.1:{port}/";
            _listener.Prefixes.Add(Url);
            _listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        public string Url { get; }

        public static void Main(string[] args)
        {
            string data = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ares.json");
            using (var server = new AresServer(int.Parse(args[0]), data))
            {
                Console.WriteLine("ARES stand-in on " + server.Url + " (Enter stops it)");
                Console.ReadLine();
            }
        }

        private void Serve()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try
                {
                    context = _listener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                int status = 200;
                JToken answer;
                string[] path = context.Request.Url.AbsolutePath.Trim('/').Split('/');
                if (context.Request.HttpMethod == "POST" && path.Length == 2 && path[0] == "ekonomicke-subjekty" && path[1] == "vyhledat")
                {
                    string body = new StreamReader(context.Request.InputStream, Encoding.UTF8).ReadToEnd();
                    string jmeno = (string)JObject.Parse(body)["obchodniJmeno"] ?? "";
                    JToken[] nalezene = _data["ekonomickeSubjekty"]
                        .Where(s => ((string)s["obchodniJmeno"]).IndexOf(jmeno, StringComparison.OrdinalIgnoreCase) >= 0).ToArray();
                    answer = new JObject(new JProperty("pocetCelkem", nalezene.Length), new JProperty("ekonomickeSubjekty", new JArray(nalezene)));
                }
                else if (context.Request.HttpMethod == "GET" && path.Length == 2 && (path[0] == "ekonomicke-subjekty" || path[0] == "ekonomicke-subjekty-rzp"))
                {
                    string ico = path[1];
                    JToken held = path[0] == "ekonomicke-subjekty"
                        ? _data["ekonomickeSubjekty"].FirstOrDefault(s => (string)s["ico"] == ico)
                        : _data["rzp"].FirstOrDefault(s => (string)s["icoId"] == ico);
                    if (!Regex.IsMatch(ico, "^[0-9]{8}$"))
                    {
                        status = 400;
                        answer = Chyba("CHYBA_VSTUPU", "Chybně zadané IČO: " + ico);
                    }
                    else if (held == null)
                    {
                        status = 404;
                        answer = Chyba("NENALEZENO", "Subjekt s IČO " + ico + " nebyl nalezen.");
                    }
                    else
                    {
                        answer = held;
                    }
                }
                else
                {
                    status = 404;
                    answer = Chyba("NENALEZENO", "Neznámá adresa " + context.Request.Url.AbsolutePath);
                }
                byte[] bytes = Encoding.UTF8.GetBytes(answer.ToString(Formatting.None));
                context.Response.StatusCode = status;
                context.Response.ContentType = "application/json; charset=utf-8";
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        private static JObject Chyba(string kod, string popis)
        {
            return new JObject(new JProperty("kod", kod), new JProperty("popis", popis));
        }

        public void Dispose()
        {
            _listener.Close();
        }
    }
}
