// Stand-in for Syvafen.Fenix.VaultServer.exe, the per-user session vault that 016's SessionVaultClient
// talks to (the server is not in this repository). Named pipe "Syvafen.Fenix.SessionVault.<user SID>",
// one request per connection, fields separated by '|':
//   PING -> OK;  CREATE|ttl|nonce|payload -> OK|id;  READ|id|nonce -> OK|payload;  DESTROY|id -> OK;
//   SHUTDOWN -> OK.  Errors: ERR|code|message (2 unknown or expired session, 4 bad request, 5 wrong nonce).
// Sessions live in memory until their time-to-live (seconds) runs out.
using System;
using System.Collections.Generic;
using System.IO.Pipes;
using System.Security.Principal;
using System.Text;

namespace Syvafen.Fenix.VaultServer
{
    static class Program
    {
        private class Session
        {
            public string Nonce;
            public string Payload;
            public DateTime Expires;
        }

        private static readonly Dictionary<string, Session> sessions = new Dictionary<string, Session>();

        static void Main()
        {
            string sid;
            using (WindowsIdentity identity = WindowsIdentity.GetCurrent())
            {
                try { sid = identity?.User?.Value ?? "NOSID"; }
                catch (NotImplementedException) { sid = "NOSID"; } // Mono has no SIDs: the same name as the client's
            }

            bool running = true;
            // One pipe instance serves all requests, so its listening end stays open between them.
            using (NamedPipeServerStream pipe = new NamedPipeServerStream("Syvafen.Fenix.SessionVault." + sid, PipeDirection.InOut, 1))
            {
                while (running)
                {
                    pipe.WaitForConnection();
                    byte[] buffer = new byte[64 * 1024];
                    int count = pipe.Read(buffer, 0, buffer.Length);
                    string request = Encoding.UTF8.GetString(buffer, 0, count);
                    string response = Handle(request.Split('|'));
                    running = request != "SHUTDOWN";
                    byte[] bytes = Encoding.UTF8.GetBytes(response);
                    pipe.Write(bytes, 0, bytes.Length);
                    pipe.Flush();
                    pipe.Disconnect();
                }
            }
        }

        private static string Handle(string[] request)
        {
            Session session;
            switch (request[0])
            {
                case "PING":
                case "SHUTDOWN":
                    return "OK";
                case "CREATE":
                    if (request.Length < 4 || !int.TryParse(request[1], out int ttl))
                        return "ERR|4|bad request";
                    string id = Guid.NewGuid().ToString("N");
                    sessions[id] = new Session { Nonce = request[2], Payload = request[3], Expires = DateTime.Now.AddSeconds(ttl) };
                    return "OK|" + id;
                case "READ":
                    if (request.Length < 3)
                        return "ERR|4|bad request";
                    if (!sessions.TryGetValue(request[1], out session) || session.Expires < DateTime.Now)
                        return "ERR|2|unknown or expired session";
                    if (session.Nonce != request[2])
                        return "ERR|5|wrong nonce";
                    return "OK|" + session.Payload;
                case "DESTROY":
                    if (request.Length < 2 || !sessions.Remove(request[1]))
                        return "ERR|2|unknown session";
                    return "OK";
                default:
                    return "ERR|4|unknown command";
            }
        }
    }
}
