/*
 * Writes log text to a file named in the call, or else to the shared fileLogG. The three zapisLog
 * overloads fill in appending and Encoding.Default before calling zapisAkce. That method opens,
 * writes and closes the file on every call.
 */
using System.Text;
using System.IO;

namespace WriLogClass
{
    static class WriLog 
    {
        public static string fileLogG;
        
        /// <summary>
        ///  Zápis textu na obrazovku a do log souboru (je-li zadán)
        /// </summary>
        /// <param name="text"></param>
        /// <param name="lineEnd"></param>
        /// <param name="fileLog"></param>
        public static void zapisLog(string fileLog, bool lineEnd, string text)
        {
            zapisAkce(fileLog, lineEnd, text, true, UniConstants.defaCP);
        }

        public static void zapisLog(string fileLog, bool lineEnd, string text, bool appendText)
        {
            zapisAkce(fileLog, lineEnd, text, appendText, UniConstants.defaCP);
        }

        public static void zapisLog(string fileLog, bool lineEnd, string text, bool appendText, Encoding encode)
        {
            zapisAkce(fileLog, lineEnd, text, appendText, encode);
        }
        

        // PRIVATE
        private static void zapisAkce(string fileLog, bool lineEnd, string text, bool appendText, Encoding encode)
        {
            // The explicit name wins, then fileLogG. "-" means nothing is written, so a path of
            // "-" is also skipped.
            string lfname = !string.IsNullOrEmpty(fileLog) ? fileLog : (!string.IsNullOrEmpty(fileLogG) ? fileLogG : "-");
            if (lfname != "-")
            {
                // When appendText is false, the file is overwritten.
                using (StreamWriter logStw = new StreamWriter(lfname, appendText, encode))
                {
                    if (lineEnd)
                        logStw.WriteLine(text);
                    else
                        logStw.Write(text);
                }
            }
        }

    }
}
