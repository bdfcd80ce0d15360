/*
 * Writes a run's log entries to files named from a per-run ID, each level in its own file series,
 * and falls back to the temp directory when the run folder is not set up. SetUpLoggingForProcess
 * fixes LogID and LogFolder, and WriteLog then appends timestamped entries there.
 * GetCurrentLogMessageLevel reads the same folder back through LogFileList. A second WriteLog
 * overload rewrites a file given by path.
 */
using System;
using System.Linq;
using System.Text;
using System.IO;

using Syvafen.Fenix.UpdateService;

namespace Syvafen.Fenix.UpdateService
{
    public class LoggingSupport
    {
        public static string LogID { get; private set; }
        public static string LogFolder { get; private set; }

        public static bool SetUpLoggingForProcess()
        {
            // An ID with one-second resolution that names the run's subfolder. LogFileRecord
            // parses it back into InstallDateTime.
            LoggingSupport.LogID = DateTime.Now.ToString("yyyyMMddHHmmss");
            LoggingSupport.LogFolder = SystemSupport.EnsureFolderInProgramData("BIN\\NET\\Syvafen.Fenix.UpdateService\\" + LogID);
            if (LoggingSupport.LogFolder == string.Empty)
            {
                return false;
            }
            LoggingSupport.LogFolder = LoggingSupport.LogFolder + "\\";
            return true;
        }


        /// <summary>
        /// When no folder is set, only an Error triggers setup of the run folder. Other levels, or
        /// a failed setup, go to the temp directory instead. Each entry is a timestamp line
        /// followed by the text and a blank line, and GetMainReviewText relies on those timestamp
        /// lines.
        /// </summary>
        public static void WriteLog(string LogText, LogMessageLevel level)
        {
            if ((LoggingSupport.LogFolder == null) | (LoggingSupport.LogFolder == string.Empty))
            {
                if (level == LogMessageLevel.Error)
                {
                    if (LoggingSupport.SetUpLoggingForProcess() == false)
                    {
                        LoggingSupport.WriteLogToTempDir(LogText, level);
                        return;
                    }
                }
                else
                {
                    LoggingSupport.WriteLogToTempDir(LogText, level);
                    return;
                }
            }


            FileStream fs = new FileStream(GetLogFileName(LoggingSupport.LogID, LoggingSupport.LogFolder, level), FileMode.Append);
            byte[] bs;

            string dTime = DateTime.Now.ToString("yyyy-MM-dd  HH:mm:ss") + "\r\n";
            bs = System.Text.Encoding.UTF8.GetBytes(dTime);
            fs.Write(bs, 0, bs.Length);

            LogText = LogText + "\r\n\r\n";
            bs = System.Text.Encoding.UTF8.GetBytes(LogText);
            fs.Write(bs, 0, bs.Length);
            fs.Close();
        }

        /// <summary>
        /// Main returns the single file "&lt;logID&gt;_HFU.log", which keeps growing. Other levels
        /// get the first unused three-digit number. Example: with _E_001 and _E_002 present, an
        /// Error goes to "&lt;logID&gt;_HFU_E_003.log", so each such entry lands in a new file.
        /// </summary>
        private static string GetLogFileName(string logID, string logFolder, LogMessageLevel level)
        {
            string nFile = logID + "_HFU";
            switch (level)
            {
                case LogMessageLevel.Information:
                    nFile = nFile + "_I_";
                    break;

                case LogMessageLevel.Warning:
                    nFile = nFile + "_V_";
                    break;

                case LogMessageLevel.Error:
                    nFile = nFile + "_E_";
                    break;
            }

            if (logFolder.EndsWith("\\") == false)
            {
                logFolder = logFolder + "\\";
            }

            nFile = logFolder + nFile;

            if (level != LogMessageLevel.Main)
            {
                bool fExist;
                int i = 0;
                do
                {
                    i++;
                    fExist = File.Exists(nFile + i.ToString("000") + ".log");

                } while (fExist);

                nFile = nFile + i.ToString("000") + ".log";
            }
            else
            {
                nFile = nFile + ".log";
            }

            return nFile;

        }

        /// <summary>
        /// Uses the current LogID when one is set and a fresh timestamp otherwise, so temp files
        /// follow the same naming.
        /// </summary>
        public static void WriteLogToTempDir(string LogText, LogMessageLevel level)
        {
            string logID;
            if ((LoggingSupport.LogID == null) | (LoggingSupport.LogID == string.Empty))
            {
                logID = DateTime.Now.ToString("yyyyMMddHHmmss");
            }
            else
            {
                logID = LoggingSupport.LogID;
            }
            string logFolder = SystemSupport.GetTempDir();
            
            // Append mode writes the text on its own line without a timestamp line, unlike the
            // folder log.
            FileStream fs = new FileStream(GetLogFileName(logID, logFolder, level), FileMode.Append);
            byte[] bs;

            bs = System.Text.Encoding.UTF8.GetBytes(LogText + "\r\n");
            fs.Write(bs, 0, bs.Length);
            fs.Close();
        }

        /// <summary>
        /// Rebuilds the file instead of appending to it. The existing text plus a newline is kept
        /// unless overwrite is true, then the file is deleted and recreated with that text plus
        /// LogText. Any failure is written as an Error entry through the level-based WriteLog.
        /// </summary>
        public static void WriteLog(string LogText, string LogFileName, bool overwrite = false)
        {
            try
            {
                string logstext = string.Empty;
                if(System.IO.File.Exists(LogFileName) == true)
                {
                    if(overwrite == false)
                    {
                        logstext = System.IO.File.ReadAllText(LogFileName) + System.Environment.NewLine;
                    }
                    System.IO.File.Delete(LogFileName);
                }
                logstext = logstext + LogText;

                FileStream fs = new FileStream(LogFileName, FileMode.Create);
                byte[] bs;

                bs = System.Text.Encoding.UTF8.GetBytes(logstext);
                fs.Write(bs, 0, bs.Length);
                fs.Close();
            }
            catch(Exception err)
            {
                LoggingSupport.WriteLog("Došlo k chybě při pokusu o zápis uživatelského souboru logu:" + System.Environment.NewLine + LogFileName + System.Environment.NewLine + err.Message, LogMessageLevel.Error);
            }
        }

        /// <summary>
        /// SetAttributes replaces each file's attribute set with ReadOnly alone. A file that cannot
        /// be changed is skipped without notice.
        /// </summary>
        public static void LockFilesInLogFolder()
        {
            string[] logFiles = Directory.EnumerateFiles(LoggingSupport.LogFolder).ToArray<string>();

            foreach (string logFile in logFiles)
            {
                try
                {
                    File.SetAttributes(logFile, FileAttributes.ReadOnly);
                }
                catch {; }
            }

        }

        public static LogMessageLevel GetCurrentLogMessageLevel(ref string logMessageOutput)
        {
            LogFileList logFiles = new LogFileList(LoggingSupport.LogID, LoggingSupport.LogFolder);

            return logFiles.GetMaxLogMessageLevel(ref logMessageOutput);

        }

        /// <summary>
        /// Level comparisons in LogFileList depend on this numeric order, so any new member must be
        /// placed by severity.
        /// </summary>
        public enum LogMessageLevel
        {
            Unknown = -1,
            Main = 0,
            Information,
            Warning,
            Error
        }
    }
}
