/*
 * Holds one log file's metadata: its run ID, message level, process type, path and sequence number
 * N, plus InstallDateTime, which is derived from the run ID. The *InWords properties give display
 * text for the level and the process type, and ModuleCode gives the three-letter prefix that
 * LogFileList matches in file names.
 */
using System;

namespace Syvafen.Fenix.UpdateService
{
    public class LogFileRecord
    {
        /// <summary>
        /// Unknown must stay 0 and lowest, because LogFileList treats lpt &gt; Unknown as a
        /// recognized file.
        /// </summary>
        public enum LogProcessType
        {
            Unknown = 0,
            BackupDB = 1,
            Install = 2,
            UpgradeDB = 3
        }

        private string LogId;
        private LoggingSupport.LogMessageLevel messageLevel;
        private LogProcessType processType;
        private string filePath;

        public int N { get; private set; }
        public DateTime InstallDateTime { get; private set; }

        /// <summary>
        /// LogFileList.Sort reads property descriptors from a blank instance created by this
        /// constructor, and all of that instance's fields stay at their defaults.
        /// </summary>
        public LogFileRecord()
        {
        }

        public LogFileRecord(string logId,
            LoggingSupport.LogMessageLevel level,
            LogProcessType type,
            string path,
            int n)
        {
            this.LogId = logId;
            this.messageLevel = level;
            this.processType = type;
            this.filePath = path;
            this.N = n;

            // Must run after LogId is assigned, because it parses that value.
            this.SetInstallDateTime();
        }

        /// <summary>
        /// Reads LogId as yyyyMMddHHmmss, the format LoggingSupport uses for LogID: characters 0–3
        /// hold the year and 4–5 the month, followed by day, hour, minute and second. A too-short
        /// ID, a non-digit field or an impossible date throws, and the catch then falls back to the
        /// current time.
        /// </summary>
        private void SetInstallDateTime()
        {
            try
            {
                string y = this.LogId.Substring(0, 4);
                string m = this.LogId.Substring(4, 2);
                string d = this.LogId.Substring(6, 2);
                string h = this.LogId.Substring(8, 2);
                string min = this.LogId.Substring(10, 2);
                string s = this.LogId.Substring(12, 2);

                int iy = int.Parse(y);
                int im = int.Parse(m);
                int id = int.Parse(d);
                int ih = int.Parse(h);
                int imin = int.Parse(min);
                int js = int.Parse(s);

                this.InstallDateTime = new DateTime(iy, im, id, ih, imin, js);
            }
            catch
            {
                this.InstallDateTime = DateTime.Now;
            }
        }
        public LoggingSupport.LogMessageLevel MessageLevel
        {
            get
            { return this.messageLevel; }
            set
            { this.messageLevel = value; }
        }

        public string MessageLevelInWords
        {
            get
            {
                switch (this.messageLevel)
                {
                    case LoggingSupport.LogMessageLevel.Main:
                        return "Přehled";

                    case LoggingSupport.LogMessageLevel.Information:
                        return "Informace";

                    case LoggingSupport.LogMessageLevel.Warning:
                        return "Varování";

                    case LoggingSupport.LogMessageLevel.Error:
                        return "Chyba";

                    default:
                        return string.Empty;
                }
            }
        }

        public LogProcessType ProcessType
        {
            get
            { return this.processType; }
            set
            { this.processType = value; }
        }

        public string ProcessTypeInWords
        {
            get
            {
                switch (this.ProcessType)
                {
                    case LogProcessType.BackupDB:
                        return "Záloha DB";

                    case LogProcessType.Install:
                        return "Instalace";

                    case LogProcessType.UpgradeDB:
                        return "Upgrade DB";

                    default:
                        return string.Empty;
                }
            }
        }

        /// <summary>
        /// These codes are the prefixes that LogFileList matches after "&lt;logID&gt;_".
        /// GetLogFileName produces only HFU.
        /// </summary>
        public string ModuleCode
        {
            get
            {
                switch (this.ProcessType)
                {
                    case LogProcessType.BackupDB:
                        return "BDB";

                    case LogProcessType.Install:
                        return "HFU";

                    case LogProcessType.UpgradeDB:
                        return "UPD";

                    default:
                        return string.Empty;
                }
            }
        }

        public string FilePath
        {
            get
            { return this.filePath; }
            set
            { this.filePath = value; }
        }
    }
}
