using System;
using System.Diagnostics;
using System.Text;

namespace Syvafen.Core
{
    /// <summary>
    ///     ErrorLog pro logování neošetřených výjimek
    /// </summary>
    public class ErrorLog
    {
        /// <summary>
        ///     Do trace se zapíše informace o výjimce
        /// </summary>
        public void WriteUnhandledException(Exception ex, string source)
        {
            // Both overloads reject a null exception and a blank source before anything is written
            // to the trace.
            if (ex == null)
            {
                throw new ArgumentNullException("ex");
            }
            if (string.IsNullOrWhiteSpace(source))
            {
                throw new ArgumentNullException("source");
            }
            traceError(ex, source);
        }

        /// <summary>
        ///     Do trace se zapíše informace o výjimce
        /// </summary>
        public void WriteUnhandledException(Exception ex, string sourceFormat, params object[] sourceFormatArgs)
        {
            if (ex == null)
            {
                throw new ArgumentNullException("ex");
            }
            if (string.IsNullOrWhiteSpace(sourceFormat))
            {
                throw new ArgumentNullException("sourceFormat");
            }
            // A format string without placeholders is returned unchanged; a placeholder index
            // beyond the supplied arguments throws FormatException before anything is traced.
            string source = string.Format(sourceFormat, sourceFormatArgs);
            traceError(ex, source);
        }

        /// <summary>
        ///     Do trace se zapíše informace o výjimce
        /// </summary>
        private void traceError(Exception ex, string source)
        {
            // Goes to System.Diagnostics.Trace listeners, not to the daily TraceLog text file.
            Trace.TraceError(BuildUnhandledExceptionMessage(ex, source));
        }

        /// <summary>
        ///     Vytvoří zprávu z výjimky
        /// </summary>
        public string BuildUnhandledExceptionMessage(Exception ex, string source)
        {
            var sb = new StringBuilder();
            sb.AppendLine("Neošetřená výjimka");
            sb.AppendLine(string.Format("Zdroj: {0}", source));
            sb.Append(string.Format("Výjimka: {0}", ex.ToString()));
            return sb.ToString();
        }
    }
}
