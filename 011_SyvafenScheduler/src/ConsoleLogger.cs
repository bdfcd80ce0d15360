using System;
using System.IO;
using System.Reflection;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM;
using Syvafen.KZR;

namespace Syvafen.Scheduler
{
  public class ConsoleLogger
  {
    /// <summary>
    /// Nazev souboru s logem
    /// Nazev je pro vsechny cinnosti v jednom dni stejny
    /// </summary>
    private const string cnstMaskaLogu = "Syvafen.Scheduler.{0}.log";
    /// <summary>
    /// Soubor do ktereho se loguji veskere akce z programu
    /// </summary>
    internal FileInfo SouborLogovani { get; private set; }

    private string insertTimeStampToMessage(string message)
    {
      // DateTime.Now is formatted with the current culture, so the timestamp layout depends on the
      // machine's regional settings.
      return $"{DateTime.Now}: {message}";
    }

    /// <summary>
    /// Na konec vlozi novy radek
    /// </summary>
    /// <param name="insertTimeStamp">jezdik jestli se ma na zacatek vlozit casove razitko</param>
    /// <param name="message"></param>
    /// <param name="args">parametry do zpravy s message</param>
    public void WriteLineToConsoleWindow(bool insertTimeStamp, string message, params object[] args)
    {
      string messageOut = message;
      if (insertTimeStamp)
        messageOut = insertTimeStampToMessage(message);

      else
        messageOut = message;

      // The text is a composite format string even with no args, so a literal brace in the message
      // makes Console.WriteLine throw a FormatException.
      Console.WriteLine(messageOut, args);
    }

    /// <summary>
    /// Na konec vlozi novy radek
    /// </summary>
    /// <param name="insertTimeStamp">jezdik jestli se ma na zacatek vlozit casove razitko</param>
    /// <param name="message"></param>
    /// <param name="args">parametry do zpravy s message</param>
    public void WriteLine(bool insertTimeStamp, string message, params object[] args)
    {
      // The console gets the raw message and the log gets a newly stamped one, so the two
      // timestamps can differ slightly.
      WriteLineToConsoleWindow(insertTimeStamp, message, args);
      if (insertTimeStamp)
        writeToLog(insertTimeStampToMessage(message), true, args);
      else
        writeToLog(message, true, args);
    }

    public void WriteToConsoleWindow(bool insertTimeStamp, string message, params object[] args)
    {
      string messageOut = message;
      if (insertTimeStamp)
        messageOut = insertTimeStampToMessage(message);

      else
        messageOut = message;

      Console.Write(messageOut, args);
    }

    /// <summary>
    /// Na konec neda zadny znak, nepovede se novy radek
    /// </summary>
    /// <param name="insertTimeStamp">jezdik jestli se ma na zacatek vlozit casove razitko</param>
    /// <param name="message"></param>
    /// <param name="args">parametry do zpravy s message</param>
    public void Write(bool insertTimeStamp, string message, params object[] args)
    {
      WriteToConsoleWindow(insertTimeStamp, message, args);
      if (insertTimeStamp)
        writeToLog(insertTimeStampToMessage(message), false, args);

      else
        writeToLog(message, false, args);

    }

    public void WriteArgsToLog()
    {
      writeToLog("Prikazova radka:\r\n    {0}", true, Environment.CommandLine);
    }


    /// <summary>
    /// Zapise zpravu do logu
    /// </summary>
    /// <param name="zprava"></param>
    /// <param name="insertNewLineToEnd">jezdik jestli se ma na konec vlozit odradkovani</param>
    /// <param name="args"></param>
    private void writeToLog(string zprava, bool insertNewLineToEnd, params object[] args)
    {
      // string.Format runs on every call, so braces in the message must be escaped as {{ and }}
      // even when no arguments are passed.
      string zpravaFinal = string.Format(zprava, args);
      // The log file is chosen once, on the first write. A run that crosses midnight keeps writing
      // to the file named after its start date.
      if (SouborLogovani == null)
      {
        //jeste neexistuje soubor kam se loguje
        fillAndCheckLogPath();
        // Old logs are removed only when the file is first resolved, which happens once per logger
        // instance and not on each write.
        odstranStareLogy();
        // Example: a start on 5 March 2024 gives Syvafen.Scheduler.20240305.log, so every run on
        // the same day appends to one file.
        SouborLogovani = new FileInfo(Path.Combine(logPath, string.Format(cnstMaskaLogu, DateTime.Now.ToString("yyyyMMdd"))));
      }

      if (insertNewLineToEnd)
        zpravaFinal = String.Format("{0}{1}", zpravaFinal, Environment.NewLine);

      var encoding = new System.Text.UTF8Encoding();
      byte[] zaznam = encoding.GetBytes(zpravaFinal);
      try
      {
        // Each write opens and closes the file in Append mode, so nothing is held open between
        // calls and separate runs can share the daily file.
        using (FileStream fsLog = SouborLogovani.Open(FileMode.Append, FileAccess.Write))
        {
          fsLog.Write(zaznam, 0, zaznam.Length);
          fsLog.Flush();
          fsLog.Close();
        }
      }
      catch (Exception ex)
      {
        // A write failure is rethrown with the file path. The catch in Main logs through this same
        // logger, so a broken log file can throw again from there.
        throw new JadroException(string.Format("Při zápisu do logovacího souboru {0} došlo k chybě.", SouborLogovani.FullName), ex);
      }
    }

    public void ResetConsoleColor()
    {
      Console.ResetColor();
    }

    public void SetConsoleColor(ConsoleColor color)
    {
      Console.ForegroundColor = color;
    }

    public void SetConsoleTitle(string title)
    {
      try
      {
        // Setting the title throws when no console window is attached, for example under a service
        // or with redirected output. That failure is deliberately ignored.
        Console.Title = title;
      }
      catch (Exception)
      {
        //nedelej nic
      }
    }

    /// <summary>
    /// Metoda slouzi k odstaneni starych logu
    /// </summary>
    private void odstranStareLogy()
    {
      // The mask becomes Syvafen.Scheduler.*.log, so only this program's logs in the shared
      // directory are candidates for deletion.
      var stareLogy = Directory.GetFiles(logPath, string.Format(cnstMaskaLogu, '*'));
      foreach (var file in stareLogy)
      {
        FileInfo fileInfo = new FileInfo(file);
        DateTime datumRozhodujici = fileInfo.LastWriteTime;
        datumRozhodujici = datumRozhodujici.AddDays(10);
        // A file goes once its last write is more than 10 days old. Example: last written on the
        // 1st at 08:00, it is deleted on any run after the 11th at 08:00.
        if (datumRozhodujici.CompareTo(DateTime.Now) < 0)
        {
          //je potreba smazat
          try
          {
            fileInfo.Delete();
          }
          catch (UnauthorizedAccessException)
          {
            // Only a permissions failure is wrapped here. Other IO errors, such as a file locked
            // by another run, pass up unchanged.
            throw new JadroException(string.Format("Proces nemá dostatečná oprávnění pro odstranění souboru {0}", fileInfo.FullName));
          }
        }
      }
    }

    public void DisplayEmptyLine()
    {
      WriteLine(false, new string('-', 79));
    }

    public void DisplayHelp()
    {
      this.DisplayEmptyLine();

      // The resource name must match the embedded file's default namespace and file name exactly,
      // otherwise the stream is null and the StreamReader constructor throws.
      var stream = new StreamReader(Assembly.GetExecutingAssembly().GetManifestResourceStream("Syvafen.Scheduler.CommandlineHelp.txt"));
      string help = stream.ReadToEnd();
      this.WriteLine(false, help);
    }

    public void FillConsoleWindow()
    {
      this.SetConsoleColor(ConsoleColor.White);
      Assembly assembly = Assembly.GetExecutingAssembly();
      AssemblyName assemblyName = assembly.GetName();
      var description = Attribute.GetCustomAttribute(assembly, typeof(AssemblyDescriptionAttribute)) as AssemblyDescriptionAttribute;
      if (description != null)
      {
        this.WriteLine(false, description.Description);
        this.SetConsoleTitle(description.Description);
      }

      var copyright = Attribute.GetCustomAttribute(assembly, typeof(AssemblyCopyrightAttribute)) as AssemblyCopyrightAttribute;
      if (copyright != null)
        this.WriteLine(false, copyright.Copyright);

      var infoVersion = Attribute.GetCustomAttribute(assembly, typeof(AssemblyFileVersionAttribute)) as AssemblyFileVersionAttribute;
      if (infoVersion != null)
        this.Write(false, "Scheduler verze: {0}", infoVersion.Version);
      else
        this.Write(false, "neznama verze");

      // This WriteLine ends the line that the preceding Write left open, so the build number sits
      // on the same line as the file version.
      this.WriteLine(false, "   sestaveni: {0}", assemblyName.Version.ToString());
      this.WriteLine(false, "KZR verze: {0}", Syvafen.KZR.Business.Common.GetVersion());
      this.WriteLine(false, "IDM verze: {0}", Syvafen.IDM.Business.Spol.GetVersion());

      this.WriteLine(false, string.Format("Adresář pro ukládání logu: {0}", logPath));
      this.ResetConsoleColor();
    }

    /// <summary>
    /// Metoda zkontroluje jestli existuje konfigurace pro idm.xml.
    /// Zaroven z konfigurace plni promennou s umistenim logovacich souboru
    /// </summary>
    private void fillAndCheckLogPath()
    {
      var conf = new ApplicationConfig();
      //pokud existuje konfigurace, tak se z ni ziska informace o cestu k logu
      if (!string.IsNullOrWhiteSpace(conf.AdresarLogovaniISZR))
        logPath = conf.AdresarLogovaniISZR;
      else
        logPath = Environment.GetEnvironmentVariable("temp") ?? Path.GetTempPath();

      //kontrola
      DirectoryInfo di = new DirectoryInfo(logPath);
      if (!di.Exists)
        throw new Core.Exceptions.ConfigException(string.Format("Adresář {0} nebyl nalezen. Nelze uložit komunikační logy.", di.FullName));
    }

    /// <summary>
    /// The field is static but is set again by every new logger instance through
    /// fillAndCheckLogPath.
    /// </summary>
    private static string logPath = string.Empty;

    public ConsoleLogger()
    {
      // The constructor writes straight away, so a bad log directory makes construction throw
      // before Main reaches its try block.
      writeToLog(new string('=', 79), true);
      writeToLog(this.insertTimeStampToMessage("Začátek zpracování"), true);
    }

    public ConsoleLogger(string zacatekText)
    {
      writeToLog(new string('.', 79), true);
      writeToLog(this.insertTimeStampToMessage(zacatekText), true);
    }
  }
}
