using System;
using System.Text;
using System.IO;

namespace Syvafen.Fenix.PackageService
{
  /// <summary>
  /// na podadni systemoveho logu
  /// </summary>
  static class LoggingSupport
  {
    /// <summary>
    /// Zapise text do logovaciho souboru pojmenovaneho podle data a casu a vrati jeho cestu
    /// </summary>
    /// <errorlog>logovaci soubor z chybovou cast bude mit za casem obsahujici binarni hodnotu _E, ostatni logovaci soubory _I </errorlog>
    /// <param name="LogText">text do zpravy</param>
    public static string WriteLog(string LogText, bool errorlog=false)
    {
      string file;
      file = "HFPsLog_" + DateTime.Now.ToString("yyyyMMddHHmmss");
      if (errorlog)  file += "_E"; else  file += "_I";
      file += ".log";
      file=SystemSupport.GetTempDir()+ "\\"+file;
      //---zapis do logu
      FileStream MyOutput;
      MyOutput = new System.IO.FileStream(file, System.IO.FileMode.Create);
      byte[] bytes = System.Text.Encoding.UTF8.GetBytes(LogText);
      MyOutput.Write(bytes, 0, bytes.Length);
      MyOutput.Close();
      return file;
    }
  }
}
