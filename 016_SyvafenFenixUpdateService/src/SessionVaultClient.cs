/*
 * Client side of a text request/reply exchange with the vault server for short-lived sessions that
 * hold a payload. Each operation first makes sure the server is running, starting it if needed. It
 * then sends a '|'-separated command through Wire.SendAndReceive with its own timeout and splits
 * the reply on '|'. A reply whose first token is OK carries the result. Any other reply is read as
 * a numeric code and a message and becomes a COMException whose HRESULT comes from
 * HResults.MapCode.
 */
using System;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace Syvafen.Fenix.UpdateService
{
    internal sealed class SessionVaultClient
    {
        public void EnsureServer()
        {
            string err = string.Empty;
            if (!ServerBootstrap.TryEnsureServerStarted(out err))
                throw new COMException(err, HResults.E_FAIL);
        }

        /// <summary>
        /// Returns the session identifier from an "OK|&lt;id&gt;" reply; throws COMException when
        /// the server cannot be reached or reports an error.
        /// </summary>
        public string CreateSession(string payloadPlainText, int ttlSeconds, string nonce)
        {
            string err = string.Empty;
            if (!ServerBootstrap.TryEnsureServerStarted(out err))
                throw new COMException(err, HResults.E_FAIL);

            if (payloadPlainText == null) payloadPlainText = string.Empty;
            // The lifetime is kept within 1..300 seconds: 0, -5 or 600 all become 30, while 120 is
            // kept.
            if (ttlSeconds <= 0 || ttlSeconds > 300) ttlSeconds = 30;
            if (nonce == null) nonce = string.Empty;

            // write raw binary into string (so the pipe wire is UTF-8 and loseess)
            string payloadAsString = Convert.ToBase64String(
                Encoding.UTF8.GetBytes(payloadPlainText));

            // The nonce passes through Wire.Escape, while the Base64 payload needs no escaping
            // because Base64 never contains '|'. With the default lifetime the request looks like
            // CREATE|30|<nonce>|<base64>.
            var response =
                Wire.SendAndReceive(
                    "CREATE|" + ttlSeconds + "|" + Wire.Escape(nonce) + "|" + payloadAsString,
                    3000)
                    .Split(new[] { '|' });

            if (response.Length >= 1 && response[0] == "OK")
            {
                if (response.Length >= 2) return response[1]; // sessionId
                throw new COMException("Malformed OK response", HResults.E_FAIL);
            }

            int code = 9; // INTERNAL
            // When the second field is "4", the HRESULT becomes E_INVALIDARG and the third field
            // becomes the message. If the second field is not a number, TryParse leaves code at 0
            // and E_FAIL is used.
            if (response.Length >= 2) int.TryParse(response[1], out code);

            throw new COMException(
                response.Length >= 3 ? response[2] : "error",
                HResults.MapCode(code));
        }

        /// <summary>
        /// Returns the decoded payload text. Invalid Base64 in the reply throws FormatException
        /// from Convert rather than COMException.
        /// </summary>
        public string ReadSession(string sessionId, string nonce)
        {
            if (string.IsNullOrEmpty(sessionId)) 
                throw new COMException("sessionId empty", HResults.E_FAIL);

            string err = string.Empty;
            if (!ServerBootstrap.TryEnsureServerStarted(out err))
                throw new COMException(err, HResults.E_FAIL);

            if (nonce == null) nonce = string.Empty;

            // The session id is sent without escaping, so it must not contain '|'.
            var response = Wire.SendAndReceive(
                "READ|" + sessionId + "|" + Wire.Escape(nonce), 3000).Split(new[] { '|' });

            if (response.Length >= 1 && response[0] == "OK")
            {
                // "OK|<base64UTF8>"
                if (response.Length >= 2)
                {
                    // The payload is decoded before any shutdown, so the result is still returned.
                    // A failing shutdown is swallowed, and the flag reflects the ping made by
                    // TryEnsureServerStarted just above.
                    var bin = Convert.FromBase64String(response[1]);

                    // if server started from VB6, terminate server
                    if (ServerBootstrap.ServerWasStartedFromVB6)
                    {
                        try { this.ShutdownServer(); } catch { }
                    }

                    return Encoding.UTF8.GetString(bin);
                }
                throw new COMException("Malformed OK response", HResults.E_FAIL);
            }

            int code = 9; // INTERNAL
            if (response.Length >= 2) int.TryParse(response[1], out code);

            throw new COMException(
                response.Length >= 3 ? response[2] : "error",
                HResults.MapCode(code));
        }

        /// <summary>
        /// Succeeds on any reply whose first token is OK; extra fields are ignored.
        /// </summary>
        public void DestroySession(string sessionId)
        {
            if (string.IsNullOrEmpty(sessionId)) 
                throw new COMException("sessionId empty", HResults.E_FAIL);

            string err = string.Empty;
            if (!ServerBootstrap.TryEnsureServerStarted(out err))
                throw new COMException(err, HResults.E_FAIL);

            var response = Wire.SendAndReceive(
                "DESTROY|" + sessionId, 2000).Split(new[] { '|' });

            if (response.Length >= 1 && response[0] == "OK") 
                return;

            int code = 9; // INTERNAL
            if (response.Length >= 2) int.TryParse(response[1], out code);

            throw new COMException(
                response.Length >= 3 ? response[2] : "error",
                HResults.MapCode(code));
        }

        /// <summary>
        /// Does nothing when a ping gets no OK reply. Only a reply of exactly "OK" counts as
        /// accepted; an "OK|..." reply takes the error path, with its second field parsed as the
        /// code.
        /// </summary>
        public void ShutdownServer()
        {
            if (ServerBootstrap.IsServerRunning() == true)
            {
                var response =
                    Wire.SendAndReceive("SHUTDOWN", 2000).Split(new[] { '|' });

                if (response.Length == 1 && response[0] == "OK")
                {
                    // server shutting down
                    return;
                }

                // Chyba
                int code = 9; // INTERNAL
                if (response.Length >= 2) int.TryParse(response[1], out code);

                throw new COMException(
                    response.Length >= 3 ? response[2] : "error",
                    HResults.MapCode(code));
            }
        }
    }
}
