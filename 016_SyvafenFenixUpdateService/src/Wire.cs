/*
 * Client side of a per-user named pipe. It builds the pipe name from the current user's SID, sends
 * one UTF-8 request and reads the reply until the server closes. Escape and Split handle a text
 * format whose fields are separated by "|".
 */
using System;
using System.IO;
using System.IO.Pipes;
using System.Security.Principal;
using System.Text;

namespace Syvafen.Fenix.UpdateService
{
    internal class Wire
    {
        public static string PipeNameForCurrentUser()
        {
            using (var wi = WindowsIdentity.GetCurrent())
            {
                string sid;
                try { sid = (wi != null && wi.User != null) ? wi.User.Value : "NOSID"; }
                catch (NotImplementedException) { sid = "NOSID"; } // Mono has no SIDs
                // Each Windows account reaches a pipe named after its own SID. Accounts whose SID
                // cannot be read share the NOSID name.
                return "Syvafen.Fenix.SessionVault." + sid;
            }
        }

        /// <summary>
        /// A null input gives an empty string. "|" becomes "%7C" so it cannot split fields, CR is
        /// dropped and LF becomes "%0A". For example, "a|b\r\nc" becomes "a%7Cb%0Ac".
        /// </summary>
        public static string Escape(string s)
        {
            return (s ?? "")
                .Replace("|", "%7C")
                .Replace("\r", "")
                .Replace("\n", "%0A");
        }

        public static string SendAndReceive(string request, int timeoutMs)
        {
            string pipeName = PipeNameForCurrentUser();
            using (var cli = new NamedPipeClientStream(".", pipeName, PipeDirection.InOut, PipeOptions.None))
            {
                // Throws TimeoutException when no server accepts within timeoutMs.
                cli.Connect(timeoutMs);
                var reqBytes = Encoding.UTF8.GetBytes(request ?? "");
                cli.Write(reqBytes, 0, reqBytes.Length);
                cli.Flush();

                using (var ms = new MemoryStream())
                {
                    byte[] buf = new byte[16 * 1024];
                    int n;
                    // The loop ends only when Read returns 0, that is, when the server closes its
                    // end. The whole reply is decoded at once, so a UTF-8 character split across
                    // buffers still decodes correctly.
                    while ((n = cli.Read(buf, 0, buf.Length)) > 0)
                        ms.Write(buf, 0, n);

                    return Encoding.UTF8.GetString(ms.ToArray());
                }
            }
        }

        public static string[] Split(string text)
        {
            // Empty fields are kept, so "a||b" gives three items and null gives one empty item.
            return (text ?? "").Split(new char[] { '|' }, StringSplitOptions.None);
        }
    }
}
