/*
 * Writes text to a log file, choosing the path in order: the explicit fileLog, then the shared
 * fileLogG, otherwise no file at all. Each call opens the file, writes, and closes it again. The
 * overloads only fill in defaults, append mode and AppConstants.defaCP, before calling zapisAkce.
 */
namespace WriLogClass {
    using System.IO;
    using System.Text;
    using UniConstProp;

    static class WriLog {
        /// <summary>
        /// Cesta k souboru obecného logu
        /// </summary>
        public static string fileLogG;

        #region zapisLog
        /// <summary>
        /// Appends by default.
        /// </summary>
        public static void zapisLog(string fileLog, bool lineEnd, string text) {
            zapisAkce(fileLog, lineEnd, text, true, AppConstants.defaCP);
        }
        public static void zapisLog(string fileLog, bool lineEnd, string text, bool appendText) {
            zapisAkce(fileLog, lineEnd, text, appendText, AppConstants.defaCP);
        }
        public static void zapisLog(string fileLog, bool lineEnd, string text, bool appendText, Encoding encode) {
            zapisAkce(fileLog, lineEnd, text, appendText, encode);
        }
        /// <summary>
        /// Example: with fileLog "" and fileLogG "run.log", text goes to run.log.
        /// </summary>
        private static void zapisAkce(string fileLog, bool lineEnd, string text, bool appendText, Encoding encode) {
            string zapLog;
            if (!string.IsNullOrEmpty(fileLog)) {
                zapLog = fileLog;
            } else if (!string.IsNullOrEmpty(fileLogG)) {
                zapLog = fileLogG;
            } else {
                // "-" marks "no file", so passing "-" as fileLog also suppresses writing.
                zapLog = "-";
            }
            if (zapLog != "-") {
                // When appendText is false, the file is overwritten.
                using (StreamWriter zapisLog = new StreamWriter(zapLog, appendText, encode)) {
                    if (lineEnd) {
                        zapisLog.WriteLine(text);
                    } else {
                        zapisLog.Write(text);
                    }
                }
            }
        }
        #endregion zapisLog

    }
}
