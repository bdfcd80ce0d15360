using System;
using System.IO;
using System.Text;

namespace Syvafen.Fenix.Updater.Definitions {
  public class LogFileReader {

    #region public methods

    /// <summary>
    /// Metoda vrací obsah souboru logu
    /// </summary>
    /// <param name="logFileName">Jméno souboru logu včetně path</param>
    /// <returns></returns>
    public static String GetContentFileLog(String logFileName) {
      if (!System.IO.File.Exists(logFileName)) {
        throw new Exception("Nebyl nalezen soubor logu " + logFileName);
      }

      return readLogFile(logFileName);
    }

    /// <summary>
    /// Načte obsah souboru logu
    /// </summary>
    /// <param name="logFileName">Jméno souboru logu</param>
    /// <returns></returns>
    private static String readLogFile(String logFileName) {
      String logContent = String.Empty;
      using (StreamReader streamLog = new StreamReader(logFileName, Encoding.Default)) {
        String inputLine;
        while ((inputLine = streamLog.ReadLine()) != null) {
          logContent += WriteCrLfOrStringEmpty(logContent) + inputLine;
        }
      }
      return logContent;
    }

    /// <summary>
    /// METODA VRACÍ ODDĚLOVAČ
    /// </summary>
    /// <param name="field">Dosud načtený text</param>
    /// <returns></returns>
    public static String WriteCrLfOrStringEmpty(String field) {
      if (field.Length > 0) {
        return "\r\n";
      } else {
        return String.Empty;
      }
    }

    public static String ShortLogFileName(String logFileName) {
      while (logFileName.IndexOf(@"\") >= 0) {
        logFileName = logFileName.Remove(0, (logFileName.IndexOf(@"\") + 1));
      }
      return logFileName;
    }
    #endregion
  }
}
