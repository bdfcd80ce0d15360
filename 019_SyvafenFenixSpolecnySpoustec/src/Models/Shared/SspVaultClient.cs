/*
 * Client for a per-user vault server process, reached over a local named pipe with a simple text
 * protocol. Each request opens a new pipe connection and sends one UTF-8 line of '|'-separated
 * fields. It then reads the whole reply until the server ends the stream and checks for a leading
 * "OK" field. If the first connection attempt fails, SendRequest starts the server executable and
 * retries once. Because of this, even a ping to a stopped server launches it. Sessions are created
 * with a base64 payload, a time-to-live and a nonce, then read back and destroyed by the session
 * id that CREATE returns.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Pipes;
using System.Linq;
using System.Security.Principal;
using System.Text;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared
{
    internal static class SspVaultClient
    {
        /// <summary>
        /// Set by every TryPing from the server's reply, and checked by StartVaultServer to decide
        /// whether to replace a running server.
        /// </summary>
        private static bool _serverWasStartedFromVB6;

        internal static bool ServerWasStartedFromVB6 { get { return _serverWasStartedFromVB6; } set { _serverWasStartedFromVB6 = value; } }

        /// <summary>
        /// Pings with a 500 ms connect timeout. If no server answers, SendRequest will also try to
        /// start one before this returns.
        /// </summary>
        public static bool IsServerRunning()
        {
            if (TryPing(500))
                return true;

            return false;
        }

        /// <summary>
        /// The pipe name ends with the current Windows user's SID, so each user talks only to their
        /// own server instance; "NOSID" is used when no SID is available.
        /// </summary>
        private static string PipeName()
        {
            using (WindowsIdentity identity = WindowsIdentity.GetCurrent())
            {
                string sid = (identity?.User?.Value) ?? "NOSID";

                return "Syvafen.Fenix.SessionVault." + sid;
            }
        }

        #region ipc
        /// <summary>
        /// Returns the server's full reply, or an empty string when no connection could be made.
        /// The empty string never starts with "OK", so callers treat it as a failure.
        /// </summary>
        private static string SendRequest(string req, int timeoutMs = 3000)
        {
            using (NamedPipeClientStream client = new NamedPipeClientStream(
                   ".",
                   PipeName(),
                   PipeDirection.InOut,
                   PipeOptions.None))
            {
                try
                {
                    client.Connect(timeoutMs);
                }
                catch
                {
                    // The retry uses the same timeout, and Connect keeps waiting during that time,
                    // which gives a newly started server time to create its pipe.
                    if (!startServer())
                        return string.Empty;

                    try
                    {
                        client.Connect(timeoutMs);
                    }
                    catch
                    {
                        return string.Empty;
                    }
                }


                byte[] reqBytes = Encoding.UTF8.GetBytes(req);
                client.Write(reqBytes, 0, reqBytes.Length);
                client.Flush();

                using (MemoryStream ms = new MemoryStream())
                {
                    byte[] buf = new byte[16384];
                    int read;
                    // Reads until Read returns 0, so the reply is complete only after the server
                    // closes its end of the pipe.
                    while ((read = client.Read(buf, 0, buf.Length)) > 0)
                    {
                        ms.Write(buf, 0, read);
                    }

                    return Encoding.UTF8.GetString(ms.ToArray());
                }
            }
        }
        #endregion

        #region vault api
        public static bool TryPing(int timeoutMs)
        {
            try
            {
                string resp = SendRequest("PING", timeoutMs);
                string[] parts = resp.Split('|');

                // The reply's flag fields are checked for "VB6", for example "OK|VB6" sets the
                // flag and "OK" clears it.
                ServerWasStartedFromVB6 = parts.Any(p => p == "VB6");

                return parts.Length >= 1 && parts[0] == "OK";
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Returns the session id that the server sends back, and throws when the reply is not
        /// "OK|&lt;id&gt;".
        /// </summary>
        public static string CreateSession(string payloadPlain, int ttlSeconds, string nonce)
        {
            string payloadB64 = Convert.ToBase64String(Encoding.UTF8.GetBytes(payloadPlain ?? string.Empty));
            // The time-to-live is kept within 1 to 300 seconds; 0, a negative value or 600 becomes
            // 30, while 120 is sent unchanged.
            if (ttlSeconds <= 0 || ttlSeconds > 300) ttlSeconds = 30;

            // keep nonce pipe-safe
            nonce = (nonce ?? string.Empty).Replace("|", "%7C").Replace("\r", "").Replace("\n", "%0A");

            // Base64 keeps the payload free of '|' and line breaks, so it stays a single field of
            // the request.
            string resp = SendRequest($"CREATE|{ttlSeconds}|{nonce}|{payloadB64}");
            string[] parts = resp.Split('|');

            if (parts.Length >= 1 && parts[0] == "OK" && parts.Length >= 2)
                return parts[1];

            throw new InvalidOperationException("Vault CREATE failed: " + resp);
        }

        public static string ReadSession(string sessionId, string nonce)
        {
            // Escaped the same way as in CreateSession, so a nonce given here has the same form on
            // the pipe as the one sent at creation.
            nonce = (nonce ?? string.Empty).Replace("|", "%7C").Replace("\r", "").Replace("\n", "%0A");

            string resp = SendRequest("READ|" + sessionId + "|" + nonce);
            string[] parts = resp.Split('|');

            if (parts.Length >= 1 && parts[0] == "OK" && parts.Length >= 2)
            {
                // The second reply field is the base64 payload, decoded back to the original text.
                byte[] plain = Convert.FromBase64String(parts[1]);
                return Encoding.UTF8.GetString(plain);
            }

            throw new InvalidOperationException("Vault READ failed: " + resp);
        }

        public static void DestroySession(string sessionId)
        {
            string resp = SendRequest("DESTROY|" + sessionId);
            // Both "OK" alone and "OK|..." count as success.
            if (!resp.StartsWith("OK|") && resp != "OK")
                throw new InvalidOperationException("Vault DESTROY failed: " + resp);
        }

        /// <summary>
        /// Does nothing if the ping gets no answer. Otherwise it asks the server to exit and
        /// accepts only an exact "OK" reply.
        /// </summary>
        public static void ShutdownServer()
        {
            if (!IsServerRunning())
                return;

            string resp = SendRequest("SHUTDOWN", 2000);
            string[] parts = resp.Split('|');

            if (parts.Length == 1 && parts[0] == "OK")
                return;

            throw new InvalidOperationException("Vault SHUTDOWN failed: " + resp);
        }
        #endregion
        /// <summary>
        /// A running server is reused unless it reported "VB6". In that case it is shut down and a
        /// new one is started in its place.
        /// </summary>
        public static bool StartVaultServer()
        {
            if (IsServerRunning())
            {
                if (ServerWasStartedFromVB6)
                {
                    ShutdownServer();
                }
                else
                    return true;
            }
            return startServer();
        }

        /// <summary>
        /// Returns true once the process has started, which does not mean its pipe is ready yet. It
        /// returns false if the executable is missing or Process.Start throws.
        /// </summary>
        private static bool startServer()
        {
            Process process = null;

            // The server is expected under BIN\NET in the installed product folder.
            string vaultServerPath = Path.Combine(Globals.InstalledProductTargetPathFenix, @"BIN\NET\Syvafen.Fenix.VaultServer.exe");

            if (File.Exists(vaultServerPath))
            {
                process = new Process();
                ProcessStartInfo startVaultServerProcessInfo = new ProcessStartInfo()
                {
                    FileName = vaultServerPath,
                    UseShellExecute = false,
                    CreateNoWindow = true
                };

                try
                {
                    process.StartInfo = startVaultServerProcessInfo;
                    process.Start();
                }
                catch
                {
                    process = null;
                    return false;
                }
            }
            else
            {
                return false;
            }

            return true;
        }
    }
}
