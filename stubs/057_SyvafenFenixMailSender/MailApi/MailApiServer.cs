// Stand-in for the mail-sender REST API (an outside server, not in this repository), written from the calls
// that 057's MailService and SauKeyService make. Listens on 127.0.0.1 with HttpListener.
//   GET  /api/health                 -> {"status":"ok"} (no sign-in)
//   POST /api/mail/send              -> checks the message and files it as JSON into the outbox folder
//   POST /api/saukey/create          -> adds the keys of an SKey
//   PATCH /api/saukey/update         -> replaces the keys of a known SKey
//   DELETE /api/saukey/{sKey}        -> removes an SKey's keys
// Every call but health is signed as the clients sign it: X-User-Login of a known user, X-User-Password-Hash =
// Base64(UTF-8 password), X-Api-Timestamp (Unix seconds) within 5 minutes of now, X-Api-Nonce used only once.
// Start: mono MailApiStub.exe <port> <login> <password> <outbox folder>
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.Json;
using System.Text.Json.Nodes;

public class MailApiServer : IDisposable
{
    private readonly HttpListener _listener = new HttpListener();
    private readonly Dictionary<string, string> _users;
    private readonly string _outbox;
    private readonly HashSet<string> _nonces = new HashSet<string>();
    public Dictionary<string, List<JsonObject>> SauKeys { get; } = new Dictionary<string, List<JsonObject>>();

    public MailApiServer(int port, Dictionary<string, string> users, string outbox)
    {
        _users = users;
        _outbox = outbox;
        Directory.CreateDirectory(outbox);
        _listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        _listener.Start();
        _listener.BeginGetContext(OnRequest, null);
    }

    public static void Main(string[] args)
    {
        using (new MailApiServer(int.Parse(args[0]), new Dictionary<string, string> { { args[1], args[2] } }, args[3]))
        {
            Console.WriteLine($"Mail API stand-in on http://127.0.0.1:{args[0]}/, Enter stops it");
            Console.ReadLine();
        }
    }

    private void OnRequest(IAsyncResult ar)
    {
        HttpListenerContext ctx;
        try { ctx = _listener.EndGetContext(ar); _listener.BeginGetContext(OnRequest, null); }
        catch (Exception) { return; }
        int status; string answer;
        try
        {
            string body = new StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd();
            (status, answer) = Handle(ctx.Request, body);
        }
        catch (Exception ex) { (status, answer) = Result(400, false, ex.Message); }
        byte[] bytes = Encoding.UTF8.GetBytes(answer);
        ctx.Response.StatusCode = status;
        ctx.Response.ContentType = "application/json";
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        ctx.Response.Close();
    }

    private (int, string) Handle(HttpListenerRequest request, string body)
    {
        string path = request.Url.AbsolutePath;
        if (request.HttpMethod == "GET" && path == "/api/health") return (200, "{\"status\":\"ok\"}");

        string refusal = CheckSignature(request);
        if (refusal != null) return Result(401, false, refusal);

        if (request.HttpMethod == "POST" && path == "/api/mail/send")
        {
            JsonObject mail = JsonNode.Parse(body).AsObject();
            var to = mail["to"] as JsonArray;
            if (to == null || to.Count == 0) return Result(400, false, "No recipient");
            if (string.IsNullOrEmpty((string)mail["sKey"]) && string.IsNullOrEmpty((string)mail["databaseProfile"]))
                return Result(400, false, "No sender: sKey or databaseProfile is required");
            File.WriteAllText(Path.Combine(_outbox, Guid.NewGuid().ToString("N") + ".json"), body);
            return Result(200, true, "Sent");
        }
        if (path == "/api/saukey/create" && request.HttpMethod == "POST" || path == "/api/saukey/update" && request.HttpMethod == "PATCH")
        {
            JsonObject data = JsonNode.Parse(body).AsObject();
            string sKey = (string)data["sKey"];
            var keys = (data["keys"] as JsonArray)?.Select(k => k.AsObject()).ToList() ?? new List<JsonObject>();
            lock (SauKeys)
            {
                if (request.HttpMethod == "PATCH")
                {
                    if (!SauKeys.ContainsKey(sKey)) return Result(404, false, "Unknown SKey " + sKey);
                    SauKeys[sKey] = keys;
                }
                else
                {
                    if (!SauKeys.ContainsKey(sKey)) SauKeys[sKey] = new List<JsonObject>();
                    SauKeys[sKey].AddRange(keys);
                }
            }
            return Result(200, true, keys.Count + " key(s) stored");
        }
        if (request.HttpMethod == "DELETE" && path.StartsWith("/api/saukey/"))
        {
            string sKey = Uri.UnescapeDataString(path.Substring("/api/saukey/".Length));
            lock (SauKeys)
                return SauKeys.Remove(sKey) ? Result(200, true, "Deleted") : Result(404, false, "Unknown SKey " + sKey);
        }
        return Result(404, false, "No such endpoint");
    }

    private string CheckSignature(HttpListenerRequest request)
    {
        string login = request.Headers["X-User-Login"] ?? "";
        if (!_users.TryGetValue(login, out string password)) return "Unknown user";
        if (request.Headers["X-User-Password-Hash"] != Convert.ToBase64String(Encoding.UTF8.GetBytes(password))) return "Wrong password";
        if (!long.TryParse(request.Headers["X-Api-Timestamp"], out long stamp) ||
            Math.Abs(DateTimeOffset.UtcNow.ToUnixTimeSeconds() - stamp) > 300) return "Timestamp out of range";
        string nonce = request.Headers["X-Api-Nonce"];
        lock (_nonces)
            if (string.IsNullOrEmpty(nonce) || !_nonces.Add(nonce)) return "Nonce missing or used";
        return null;
    }

    private static (int, string) Result(int status, bool success, string message) =>
        (status, new JsonObject { ["success"] = success, ["message"] = message }.ToJsonString());

    public void Dispose() => _listener.Close();
}
