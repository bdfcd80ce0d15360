/*
 * Collects the log files of one logging run from a folder into a bindable list of LogFileRecord
 * entries and then summarizes them. The constructor parses each file name of the form
 * "<logID>_<module><suffix>.log" into a process type, a message level and a sequence number, and
 * it remembers the main log, which is the file whose suffix is empty. GetMaxLogMessageLevel and
 * GetMainReviewText rank records by comparing LogMessageLevel values, so they rely on the enum
 * order Unknown < Main < Information < Warning < Error. GetMainReviewText also reads the main log
 * and pairs its start and end lines into a report with the newest entries first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Text;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

using Syvafen.Fenix.UpdateService;

namespace Syvafen.Fenix.UpdateService
{
    public class LogFileList : BindingList<LogFileRecord>
    {
        /// <summary>
        /// These three fields record the last sort that ApplySortCore applied, and they are read
        /// back only through the accessor methods below.
        /// </summary>
        private bool sorted;
        private ListSortDirection sortDirection = ListSortDirection.Ascending;
        private PropertyDescriptor sortProperty;

        /// <summary>
        /// Looks up PropertyName case-insensitively among the properties of a throwaway
        /// LogFileRecord, which is why that type keeps a parameterless constructor. An unknown name
        /// leaves the list unchanged and raises no change event.
        /// </summary>
        public void Sort(string PropertyName, bool Descending = false)
        {
            PropertyDescriptor pd = TypeDescriptor.GetProperties(new LogFileRecord()).Find(PropertyName,true);
            if (pd != null)
            {
                ListSortDirection lsd;
                if (Descending)
                {
                    lsd = ListSortDirection.Descending;
                }
                else
                {

                    lsd = ListSortDirection.Ascending;
                }
                this.ApplySortCore(pd, lsd);
            }
        }

        protected override void ApplySortCore(PropertyDescriptor prop, ListSortDirection direction)
        {
            // The cast works when the base list wraps a List<T>. Otherwise nothing is sorted and
            // the sorted flag is cleared, but the Reset event below is still raised.
            List<LogFileRecord> items = this.Items as List<LogFileRecord>;

            if (items != null)
            {
                this.sortDirection = direction;
                this.sortProperty = prop;

                // items.Sort reorders the underlying storage directly, so no per-item change
                // events are raised while the order changes.
                PropertyComparer<LogFileRecord> pc = new PropertyComparer<LogFileRecord>(prop, direction);
                items.Sort(pc);
                this.sorted = true;
            }
            else
            {
                this.sorted = false;
            }

            // A single Reset event with index -1 tells bound controls to rebuild their view of the
            // whole list after the silent in-place sort.
            this.OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        protected bool SupportsSortingCore()
        {
            return true;
        }

        protected bool IsSortedCore()
        {
            return this.sorted;
        }

        protected void RemoveSortCore()
        {
            this.sorted = false;
        }

        protected ListSortDirection SortDirectionCore()
        {
            return this.sortDirection;
        }

        protected PropertyDescriptor SortPropertyCore()
        {
            return this.sortProperty;
        }

        protected bool SupportsSearchingCore()
        {
            return true;
        }

        protected override int FindCore(PropertyDescriptor prop, object key)
        {
            return -1;
        }

        public int Find(string propertyName, object key)
        {
            return -1;
        }

        /// <summary>
        /// Walks all records once. res ends as the highest MessageLevel present, and each record
        /// above Information (Warning or Error) adds a numbered line to logMessageOutput. An empty
        /// list gives Unknown and an empty string, and any text the caller passed in is discarded.
        /// Example: records Main, Error and Warning return Error, with "(1)" for the Error record
        /// and "(2)" for the Warning record, in list order.
        /// </summary>
        public LoggingSupport.LogMessageLevel GetMaxLogMessageLevel(ref string logMessageOutput)
        {
            LoggingSupport.LogMessageLevel res = LoggingSupport.LogMessageLevel.Unknown;

            logMessageOutput = string.Empty;

            int n = 0;
            foreach(LogFileRecord fr in this)
            {
                if (fr.MessageLevel > res)
                {
                    res = fr.MessageLevel;
                }
                if (fr.MessageLevel > LoggingSupport.LogMessageLevel.Information)
                {
                    n = n+1;
                    logMessageOutput += "(" + n.ToString() + ") " + fr.ProcessTypeInWords + " - " + fr.MessageLevelInWords + "\r\n";

                }
            }

            return res;
        }

        /// <summary>
        /// Path of the main log. It stays empty when the constructor finds no such file, and
        /// GetMainReviewText then returns an empty string.
        /// </summary>
        private string mainReviewLogFileName = string.Empty;

        /// <summary>
        /// Only files with a .log extension (in any case) whose name starts with logID plus an
        /// underscore are considered. A filter other than Unknown keeps only that module's prefix,
        /// while Unknown accepts all three. Example: "&lt;logID&gt;_HFU_E_002.log" is stripped to
        /// "HFU_E_002", which gives Install with id "_E_002", level Error and n = 2.
        /// </summary>
        public LogFileList(string logID, string logFolder, LogFileRecord.LogProcessType LogProcessTypeFilter = LogFileRecord.LogProcessType.Unknown)
        {
            string[] logFiles = Directory.EnumerateFiles(logFolder).ToArray<string>();

            foreach (string logFile in logFiles)
            {
                string ext = Path.GetExtension(logFile).ToLower();
                if (ext == ".log")
                {
                    string fn = Path.GetFileNameWithoutExtension(logFile);

                    if ((fn.StartsWith(logID + "_")))
                    {
                        fn = fn.Substring(logID.Length + 1);

                        LogFileRecord.LogProcessType lpt = LogFileRecord.LogProcessType.Unknown;
                        string id = string.Empty;
                        int n = 0;
                        LoggingSupport.LogMessageLevel level = LoggingSupport.LogMessageLevel.Unknown;
                        // The prefixes match LogFileRecord.ModuleCode. A prefix rejected by the
                        // filter cannot match a later branch, so lpt stays Unknown and the file is
                        // skipped.
                        if (fn.StartsWith("BDB") &&
                            (
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.Unknown)
                            |
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.BackupDB)
                            ))
                        {
                            lpt = LogFileRecord.LogProcessType.BackupDB;
                            id = fn.Substring(3);
                        }
                        else if (fn.StartsWith("HFU") &&
                            (
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.Unknown)
                            |
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.Install)
                            ))
                        {
                            lpt = LogFileRecord.LogProcessType.Install;
                            id = fn.Substring(3);
                        }
                        else if (fn.StartsWith("UPD") &&
                            (
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.Unknown)
                            |
                            (LogProcessTypeFilter == LogFileRecord.LogProcessType.UpgradeDB)
                            ))
                        {
                            lpt = LogFileRecord.LogProcessType.UpgradeDB;
                            id = fn.Substring(3);
                        }

                        if (lpt > LogFileRecord.LogProcessType.Unknown)
                        {
                            // An empty id marks a module's main log, for example
                            // "<logID>_HFU.log". If several modules have one, the last file
                            // enumerated sets mainReviewLogFileName.
                            if (id == string.Empty)
                            {
                                level = LoggingSupport.LogMessageLevel.Main;
                                this.mainReviewLogFileName = logFile;
                                n = 0;

                            }
                            else
                            {
                                // Any id without one of these three markers leaves level Unknown,
                                // and the file is not added.
                                if (id.StartsWith("_I_"))
                                {
                                    level = LoggingSupport.LogMessageLevel.Information;
                                }
                                else if (id.StartsWith("_V_"))
                                {
                                    level = LoggingSupport.LogMessageLevel.Warning;
                                }
                                else if (id.StartsWith("_E_"))
                                {
                                    level = LoggingSupport.LogMessageLevel.Error;
                                }
                                // The rest of the id after the marker is the sequence number. A
                                // non-numeric rest gives 0 instead of failing.
                                if (!int.TryParse(id.Substring(3), out n))
                                {
                                    n = 0;
                                }
                            }

                            if (level != LoggingSupport.LogMessageLevel.Unknown)
                            {
                                LogFileRecord fr = new LogFileRecord(logID, level, lpt, logFile, n);
                                this.Add(fr);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Lines that parse as dates are the timestamp lines written by LoggingSupport.WriteLog,
        /// and the start and end lines come from ProcessWatch.AddProcessMessage. Each finished
        /// action is inserted at index 0, so the report reads newest first. It is framed by the
        /// latest timestamp at the top and the earliest at the bottom, with a summary banner above
        /// everything.
        /// </summary>
        public string GetMainReviewText()
        {
            if (this.mainReviewLogFileName == string.Empty)
            {
                return string.Empty;
            }

            string[] logLines = File.ReadAllLines(this.mainReviewLogFileName);
            List<string> dateTimes = new List<string>();

            string opening = string.Empty;
            string closing = string.Empty;
            bool IsOk = true;

            StringBuilder reviewText = new StringBuilder();
            foreach (string logLine in logLines)
            {
                if (this.IsLogLineDateTimeEntry(logLine) == true)
                {
                    dateTimes.Add(logLine);
                }
                else
                if (logLine.StartsWith("Začátek: "))
                {
                    // A second start line while an action is still open means the earlier action
                    // logged no end. It is listed with an empty status and the run is marked not
                    // OK.
                    if (opening != string.Empty)
                    {
                        reviewText.Insert(0, " [    ]  -  " + opening + "\r\n\r\n");
                        IsOk = false;
                    }

                    // 9 and 7 are the lengths of the two prefixes, each including its trailing
                    // space.
                    opening = logLine.Substring(9);
                    opening = clearLogActionLabel(opening);
                }
                else
                if (logLine.StartsWith("Konec: "))
                {
                    closing = logLine.Substring(7);
                    closing = clearLogActionLabel(closing);

                    // Labels that match after trimming produce one OK line. Otherwise both lines
                    // are shown, and the stop line is inserted last so it sits above its start
                    // line.
                    if (opening == closing)
                    {
                        reviewText.Insert(0, " [ OK ]  -  " + opening + "\r\n\r\n");
                    }
                    else
                    {
                        reviewText.Insert(0, " [start] -  " + opening + "\r\n");
                        reviewText.Insert(0, " [stop ] -  " + closing + "\r\n\r\n");
                    }

                    opening = string.Empty;
                    closing = string.Empty;

                }
            }

            if (opening != string.Empty)
            {
                reviewText.Insert(0, " [    ]  -  " + opening + "\r\n\r\n");
                IsOk = false;
            }

            // dateTimes keeps file order, so its last entry is the latest timestamp and its first
            // entry the earliest.
            reviewText.Insert(0, " Konec: " + dateTimes[dateTimes.Count-1] + "\r\n\r\n");
            reviewText.AppendLine(" Začátek: " + dateTimes[0] + "\r\n");

            LoggingSupport.LogMessageLevel maxLevel = LoggingSupport.LogMessageLevel.Unknown;
            foreach (LogFileRecord fr in this)
            {
                if (fr.MessageLevel > maxLevel)
                {
                    maxLevel = fr.MessageLevel;
                }
            }

            // An unfinished action overrides the level-based banners. Otherwise Error outranks
            // Warning, and any lower level gives the success banner.
            if (IsOk == true)
            {
                if (maxLevel == LoggingSupport.LogMessageLevel.Error)
                {
                    reviewText.Insert(0, "\r\n V průběhu instalace byly uloženy záznamy o chybách, kontaktujte podporu !\r\n\r\n");
                }
                else if (maxLevel == LoggingSupport.LogMessageLevel.Warning)
                {
                    reviewText.Insert(0, "\r\n V průběhu instalace byly uloženy záznamy obsahující varování, zkontrolujte obsah, případně kontaktujte podporu !\r\n\r\n");
                }
                else
                {
                    reviewText.Insert(0, "\r\n Instalace byla úspěšně dokončena !\r\n\r\n");
                }
            }
            else
            {
                reviewText.Insert(0, "\r\n Některé operace nebyly provedeny, kontaktujte podporu !\r\n\r\n");
            }

            return reviewText.ToString();
        }

        /// <summary>
        /// Kontroluje, zda řádek obsahuje datum a čas
        /// Pokud je tam správně převeditelné datum a čas, tak je to záznam
        /// </summary>
        private bool IsLogLineDateTimeEntry(string LogLine)
        {
            if (DateTime.TryParse(LogLine, out DateTime dt) == true)
            {
                return true;
            }

            return false;
        }
        
        /// <summary>
        /// Removes a trailing " ..." and then a trailing "." so that start and end labels compare
        /// equal. Example: "Copy ..." and "Copy." both become "Copy".
        /// </summary>
        private string clearLogActionLabel(string ActionLabel)
        {
            if (ActionLabel.EndsWith(" ..."))
            {
                ActionLabel = ActionLabel.Substring(0, ActionLabel.Length - 4);
            }

            if (ActionLabel.EndsWith("."))
            {
                ActionLabel = ActionLabel.Substring(0, ActionLabel.Length - 1);
            }

            return ActionLabel;
        }

    }
}
