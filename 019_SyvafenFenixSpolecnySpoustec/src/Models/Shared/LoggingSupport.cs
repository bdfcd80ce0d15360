/*
 * Writes log files into a per-process folder under the ProgramData tree, named by a timestamp id,
 * with a second optional folder under the update service path. If the folder cannot be created,
 * the text goes to a Fenix folder in the user temp directory instead. The WriteLog overloads all
 * lead to the four-argument one, which sets up the folders the first time it is needed.
 * GetLogFileName builds the file name from the id, a process mark, a level letter and a counter.
 * Further helpers merge text into a named log file, set log files to read-only and mask a password
 * inside a connection string.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

internal class LoggingSupport
{
    private const string programDataFolder = @"C:\ProgramData\VELTETRA\Fenix";
    private const string processSubfolder = @"SSP";
    private const string updateServiceSubfolder = @"BIN\NET\Syvafen.Fenix.UpdateService";
    /// <summary>
    /// Twenty digits from the year down to millionths of a second. It names both the log subfolder
    /// and the prefix of every log file.
    /// </summary>
    public static string LogID { get; private set; }
    public static string LogFolder { get; private set; }
    public static string LogFolderUpdateService { get; private set; }

    /// <summary>
    /// Main goes to one file per id with no counter. Unknown matches no level letter in
    /// GetLogFileName, but it still gets a counter.
    /// </summary>
    public enum LogMessageLevel
    {
        Unknown = -1
        , Main = 0
        , Information = 1
        , Warning = 2
        , Error = 3
    }

    public static bool SetUpLoggingForProcess()
    {
        return SetUpLoggingForProcess(false);
    }

    /// <summary>
    /// Every call creates a new LogID and a new folder, so a later call moves all further logging
    /// into a different subfolder. It returns false only when the main folder fails. A failed
    /// update service folder leaves LogFolderUpdateService empty and still returns true.
    /// </summary>
    public static bool SetUpLoggingForProcess(bool setUpUpdateServiceFolder)
    {
        LogID = DateTime.Now.ToString("yyyyMMddHHmmssffffff");
        try
        {
            LogFolder = EnsureFolderInProgramData(LogID);
        }
        catch (Exception)
        {
            LogFolder = string.Empty;
        }
        if (LogFolder == string.Empty)
            return false;

        if (setUpUpdateServiceFolder)
        {
            try
            {
                LogFolderUpdateService = EnsureUpdateServiceFolderInProgramData(LogID);
            }
            catch (Exception)
            {
                LogFolderUpdateService = string.Empty;
            }
            // The trailing backslash is added only on success, so callers can test the property
            // for emptiness.
            if (LogFolderUpdateService != string.Empty)
                LogFolderUpdateService += "\\";
        }

        LogFolder += "\\";
        return true;
    }

    public static void WriteLog(string LogText, LogMessageLevel level)
    {
        WriteLog(LogText, level, "FEN");
    }

    public static void WriteLog(string LogText, LogMessageLevel level, string processMark)
    {
        WriteLog(LogText, level, processMark, false);
    }

    /// <summary>
    /// Exceptions from opening or writing the file reach the caller. The file is opened in Append
    /// mode, but every level except Main gets a new counter-numbered file on each call, so only
    /// Main messages pile up in one file.
    /// </summary>
    public static void WriteLog(string LogText, LogMessageLevel level, string processMark, bool toUpdateServiceFolder)
    {
        string logFolder;

        if (toUpdateServiceFolder)
        {
            if (string.IsNullOrEmpty(LogFolderUpdateService))
            {
                // This also resets LogID and LogFolder, so later ordinary messages go to a new
                // process folder.
                SetUpLoggingForProcess(true);
                if (string.IsNullOrEmpty(LogFolderUpdateService))
                {
                    WriteLogToTempDir(LogText, level);
                    return;
                }
            }
            logFolder = LogFolderUpdateService;
        }
        else
        {
            if (string.IsNullOrEmpty(LogFolder))
            {
                if (!SetUpLoggingForProcess())
                {
                    WriteLogToTempDir(LogText, level);
                    return;
                }
            }
            logFolder = LogFolder;
        }

        FileStream fs = new FileStream(GetLogFileName(LogID, logFolder, level, processMark), FileMode.Append);
        Byte[] buffer;

        string dateAndTime = DateTime.Now.ToString("yyyy-MM-dd  HH:mm:ss") + "\r\n";
        buffer = Encoding.UTF8.GetBytes(dateAndTime);
        fs.Write(buffer, 0, buffer.Length);

        LogText += "\r\n\r\n";
        buffer = Encoding.UTF8.GetBytes(LogText);
        fs.Write(buffer, 0, buffer.Length);
        fs.Close();
    }

    private static string GetLogFileName(string logID, string logFolder, LogMessageLevel level)
    {
        return GetLogFileName(logID, logFolder, level, "FEN");
    }

    /// <summary>
    /// Example: id X, mark FEN, Warning, folder C:\L gives C:\L\X_FEN_V_001.log. If that file
    /// exists it gives _002, and so on. Main gives C:\L\X_FEN.log, and Unknown gives
    /// C:\L\X_FEN001.log.
    /// </summary>
    private static string GetLogFileName(string logID, string logFolder, LogMessageLevel level, string processMark)
    {
        string subName = logID + "_" + processMark;
        switch (level)
        {
            case LogMessageLevel.Information:
                subName += "_I_";
                break;
            case LogMessageLevel.Warning:
                subName += "_V_";
                break;
            case LogMessageLevel.Error:
                subName += "_E_";
                break;
        }

        if (!logFolder.EndsWith(@"\"))
            logFolder += @"\";

        subName = logFolder + subName;
        if (level != LogMessageLevel.Main)
        {
            // The counter starts at 1 and takes the first number with no existing file. The "000"
            // format pads to three digits, and values past 999 simply grow longer.
            int notOverwrite = 0;
            bool fileAlreadyExists = false;
            do
            {
                notOverwrite++;
                fileAlreadyExists = File.Exists(subName + notOverwrite.ToString("000") + ".log");
            } while (fileAlreadyExists);

            subName += notOverwrite.ToString("000") + ".log";
        }
        else
            subName += ".log";

        return subName;
    }

    /// <summary>
    /// Always uses the FEN mark and writes the bare text with no timestamp header. FileMode.Create
    /// means a Main message replaces the previous temp file for the same id. GetTempDir throws if
    /// the folder cannot be created.
    /// </summary>
    public static void WriteLogToTempDir(string LogText, LogMessageLevel level)
    {
        string logId;
        if (LogID == null || LogID == string.Empty)
            logId = DateTime.Now.ToString("yyyyMMddHHmmssffffff");
        else
            logId = LogID;
        string logFolder = GetTempDir();
        FileStream fs = new FileStream(GetLogFileName(logId, logFolder, level), FileMode.Create);
        Byte[] buffer = Encoding.UTF8.GetBytes(LogText);
        fs.Write(buffer, 0, buffer.Length);
        fs.Close();
    }

    /// <summary>
    /// Existing content is read before the file is deleted, then written back with a new line and
    /// the new text after it. With overwrite set, only the new text is kept. Any failure is
    /// recorded as an Error entry in the process log.
    /// </summary>
    public static void WriteLog(string LogText, string LogFileName, bool overwrite = false)
    {
        try
        {
            string logContent = string.Empty;

            if (File.Exists(LogFileName))
            {
                if (!overwrite)
                    logContent = File.ReadAllText(LogFileName) + Environment.NewLine;

                File.Delete(LogFileName);
            }

            logContent += LogText;

            FileStream fs = new FileStream(LogFileName, FileMode.Create);
            Byte[] buffer = Encoding.UTF8.GetBytes(logContent);
            fs.Write(buffer, 0, buffer.Length);
            fs.Close();
        }
        catch (Exception ex)
        {
            WriteLog("Došlo k chybě při pokusu o zápis uživatelského souboru logu:" +
                Environment.NewLine + LogFileName + Environment.NewLine + ex.Message, LogMessageLevel.Error);
        }
    }

    /// <summary>
    /// Pokus o zamknutí všech souborů v adresáři LogFolder
    /// </summary>
    public static void LockFilesInLogFolder()
    {
        // LogFolder must already be set, because only per-file errors are ignored.
        foreach (var file in Directory.EnumerateFiles(LogFolder))
        {
            try
            {
                File.SetAttributes(file, FileAttributes.ReadOnly);
            }
            catch { }
        }
    }
    /// <summary>
    /// Zajistí, že v adrerářové stromě C:\ProgramData\VELTETRA\FENIX bude existovat adresář se jménem subfolder
    /// pokud v uvedeném stromě chybí některý z adresářů, pak je vytvoří
    /// </summary>
    /// <param name="subfolder">Jméno adresáře, který musí být v adresářovém stromě ProgramData\VELTETRA\FENIX</param>
    /// <returns>Jméno adresáře, který musí být v adresářovém stromě ProgramData\VELTETRA\FENIX včetně tohoto
    /// stromu</returns>
    private static string EnsureFolderInProgramData(string subfolder)
    {
        try
        {
            var di = new DirectoryInfo(Path.Combine(programDataFolder, processSubfolder, subfolder));
            if (!di.Exists)
                di.Create();

            return di.FullName;
        }
        catch (Exception ex)
        {
            // Only the message of the original exception is carried into the new one.
            // SetUpLoggingForProcess catches it and treats the folder as unavailable.
            throw new Exception($"Došlo k chybě při pokusu o vytvoření adresáře {subfolder} ve složce \"ProgramData\": {Environment.NewLine}{ex.Message}");
        }
    }

    /// <summary>
    /// Zajistí, že v adrerářové stromě C:\ProgramData\VELTETRA\FENIX\BIN\NET\Syvafen.Fenix.UpdateService
    /// bude existovat adresář se jménem subfolder
    /// pokud v uvedeném stromě chybí některý z adresářů, pak je vytvoří
    /// </summary>
    /// <param name="subfolder">Jméno adresáře, který musí být v adresářovém stromě ProgramData\VELTETRA\FENIX</param>
    /// <returns>Jméno adresáře, který musí být v adresářovém stromě ProgramData\VELTETRA\FENIX včetně tohoto
    /// stromu</returns>
    private static string EnsureUpdateServiceFolderInProgramData(string subfolder)
    {
        try
        {
            var di = new DirectoryInfo(Path.Combine(programDataFolder, updateServiceSubfolder, subfolder));
            if (!di.Exists)
                di.Create();

            return di.FullName;
        }
        catch (Exception ex)
        {
            throw new Exception($"Došlo k chybě při pokusu o vytvoření adresáře {subfolder} ve složce \"{Path.Combine(programDataFolder, updateServiceSubfolder)}\": {Environment.NewLine}{ex.Message}");
        }
    }

    /// <summary>
    /// Combines the path with one more folder name, creates that folder if it is absent and returns
    /// the combined path.
    /// </summary>
    private static string CheckOrAddFolder(string path, string nextFolder)
    {
        path = Path.Combine(path, nextFolder);
        if (!Directory.Exists(path))
        {
            Directory.CreateDirectory(path);
        }

        return path;
    }

    private static string GetTempDir()
    {
        try
        {
            var folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "Fenix"));
            return folder.FullName;
        }
        catch (Exception ex)
        {
            throw new Exception("Nezdařilo se vytvořit dočasný adresář!" + Environment.NewLine + ex.Message);
        }
    }

    /// <summary>
    /// Při nařátání connection stringu, který může někdy obsahovat heslo, nahrazuje jeho skutéčnou 
    /// hodnotu hvězdičkami.
    /// </summary>
    /// <param name="connstringOriginal">Původní connection string</param>
    /// <param name="passwordKeyWord">Klíčové slovo obsahující heslo</param>
    /// <returns>connection string s nahrazeným heslem</returns>
    public static string GetConnStringForLog(string connstringOriginal, string passwordKeyWord = "password")
    {
        // The lowered string is searched for the keyword as given, so the keyword must be passed
        // in lower case. The keyword must start the string or follow ';' or a space. Example:
        // "Server=s;Password=x;Db=d" becomes "Server=s;Password=*****;Db=d".
        int posStart = connstringOriginal.ToLower().IndexOf(";" + passwordKeyWord);
        if (posStart == -1)
            posStart = connstringOriginal.ToLower().IndexOf(" " + passwordKeyWord);
        // The start-of-string case is checked only when neither ";" nor " " came before the
        // keyword. posStart is then -1, and the step below moves it to the character right after
        // the keyword.
        bool atStart = posStart == -1 && connstringOriginal.ToLower().StartsWith(passwordKeyWord, StringComparison.Ordinal);

        string sAnonymizedConnString = string.Empty;
        if (posStart != -1 || atStart)
        {
            // Trace for "Server=s;Password=x;Db=d": ";password" is found at 8, posStart becomes 17
            // (the '='), and the prefix kept runs up to index 18.
            posStart += passwordKeyWord.Length + 1;
            int posStart2 = connstringOriginal.IndexOf("=", posStart);
            int posEnd;
            if (posStart2 != -1)
            {
                posStart2++;
                sAnonymizedConnString = connstringOriginal.Substring(0, posStart2) + "*****";
                posEnd = connstringOriginal.IndexOf(";", posStart2);
            }
            else
            {
                posStart++;
                sAnonymizedConnString = connstringOriginal.Substring(0, posStart) + "*****";
                posEnd = connstringOriginal.IndexOf(";", posStart);
            }

            // Without a later ';', masking runs to the end of the string, so any text after the
            // password is also replaced.
            if (posEnd != -1)
                sAnonymizedConnString += connstringOriginal.Substring(posEnd);

        }
        else
            sAnonymizedConnString = connstringOriginal;

        return sAnonymizedConnString;
    }
}
