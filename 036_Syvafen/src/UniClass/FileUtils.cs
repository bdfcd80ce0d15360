namespace UniClass {
    using System;
    using System.Collections.Generic;
    using System.IO;
    using WriLogClass;

    static class FileUtils {
        /// <summary>
        /// výběr souborů se zadanou maskou a kontrola hlavičky souboru
        /// </summary>
        /// <param name="pathDir">adresář</param>
        /// <param name="maskFile">maska pro soubory (ex: "*.eso")</param>
        /// <param name="textHead">text požadované hlavičky souboru nebo prázdný znak</param>
        /// <param name="listFiles">návratová hodnota - list s cestami souborů</param>
        /// <returns>počet vybraných souborů</returns>
        public static int dirList(string pathDir, string maskFile, string textHead, ref List<string> listFiles) {
            if (!Directory.Exists(pathDir)) {
                return -1;
            }
            DirectoryInfo pathInfo = new DirectoryInfo(pathDir);
            string cestaSoubor;
            foreach (var file in pathInfo.GetFiles(maskFile)) {
                cestaSoubor = Path.Combine(pathDir, file.Name);
                // An empty textHead accepts every matching file; otherwise a file is kept only
                // when its first line equals textHead exactly.
                if (!string.IsNullOrEmpty(textHead)) {
                    if (kontrolaHlavicky(cestaSoubor, textHead, true)) {
                        listFiles.Add(cestaSoubor);
                    }
                } else {
                    listFiles.Add(cestaSoubor);
                }
            }
            return listFiles.Count;
        }

        /// <summary>
        /// převede list string na string[]
        /// </summary>
        /// <param name="ListStr">List string</param>
        /// <returns>string[]</returns>
        public static String[] getStrFromList(List<string> ListStr) {
            // Copies the list in order. An empty list gives an empty array; a null list throws.
            String[] ret = new String[ListStr.Count];
            int cnt = 0;
            foreach (var item in ListStr) {
                ret[cnt++] = item;
            }
            return ret;
        }

        /// <summary>
        /// Kontrola hlavičky souboru
        /// </summary>
        /// <param name="filePath">cesta k souboru</param>
        /// <param name="textHead">kontrolovaný text hlavičky</param>
        /// <param name="hlaseni">značí zda hlásit v případě špatné hlavičky</param>
        /// <returns></returns>
        public static bool kontrolaHlavicky(string filePath, string textHead, bool hlaseni) {
            bool ret = false;
            try {
                // StreamReader detects the encoding from the byte order mark and otherwise reads
                // UTF-8.
                using (StreamReader sr = new StreamReader(filePath)) {
                    string line = sr.ReadLine();
                    // The comparison is ordinal and case-sensitive, and the line excludes its line
                    // break. An empty file gives null and fails the check.
                    if (line != null && line == textHead) {
                        ret = true;
                    } else if (hlaseni) {
                        WriLog.zapisLog("", true, ("\r\n - ! neplatná hlavička souboru: " + filePath));
                    }
                }
            } catch (IOException ee) {
                WriLog.zapisLog("", true, ("\r\n - ! chyba při čtení souboru: " + filePath + "\r\n - ! " + ee.Message));
            }
            return ret;
        }
        /// <summary>
        /// Počet výskytů substringu
        /// </summary>
        /// <param name="kdeSeHleda"></param>
        /// <param name="coSeHleda"></param>
        /// <returns></returns>
        public static int pocetVyskytu(string kdeSeHleda, string coSeHleda) {
            int kdeSeHlLen = kdeSeHleda.Length;
            // Counts non-overlapping matches: "aaaa" with "aa" gives (4 - 0) / 2 = 2. An empty
            // coSeHleda makes Replace throw.
            string after = kdeSeHleda.Replace(coSeHleda, "");
            return (kdeSeHlLen - after.Length) / coSeHleda.Length;
        }
        /// <summary>
        /// Vrací verzi dll a cestu k ní
        /// </summary>
        /// <returns>verze a cesta</returns>
        public static string GetVersion() {
            System.Reflection.Assembly ass = System.Reflection.Assembly.GetExecutingAssembly();
            System.Diagnostics.FileVersionInfo fileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(ass.Location);
            return String.Format("{0} ({1})", fileVersionInfo.FileVersion, ass.Location);
        }
    }
}
