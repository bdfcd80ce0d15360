/*
 * Runs an external tool and turns its console output into progress and UI feedback through
 * ProcessWatch. Output lines that begin with a marker prefix set the progress bar value, set the
 * info text, or raise a message box; other lines are ignored. Run reads redirected standard output
 * directly. RunWithConsoleOutput reads through a helper console process from SystemSupport.
 * WaitForAsyncProcess awaits SystemSupport.RunProcessAsync while pumping Windows messages. The
 * first two can also judge success from log files filtered by a LogProcessType. Every mode logs
 * exceptions, returns false on them, and resets the cursor, info text and progress bar when done.
 */
using Syvafen.Fenix.UpdateService.Properties;
using System;
using System.Diagnostics;
using System.Security.Policy;
using System.Text;
using System.Windows.Forms;

namespace Syvafen.Fenix.UpdateService
{
    internal class WatchedProcess
    {
        // Výpis běžícího procesu:

        // ProcentHotovo:n
        // Comment:row2;row1;
        // Error:row2;row1;
        // Stop:row2;row1;
        // Varning:row2;row1;
        // Message:row2;row1;

        // n - procent provedení podprocesu


        private string _ToolPath;
        private string _CmdLine;
        private string _ProcessMessage;
        /// <summary>
        /// Unknown switches the log-file check off, so success then depends only on the run not
        /// throwing.
        /// </summary>
        private LogFileRecord.LogProcessType _LogProcessTypeTestFilter = LogFileRecord.LogProcessType.Unknown;

        /// <summary>
        /// Each marked line carries its value up to the first ';', e.g. "ProcentHotovo:45;" or
        /// "Comment:row2;row1;".
        /// </summary>
        private const string ProcOutputMark = "ProcentHotovo:";
        private const string CommentOutputMark = "Comment:";
        private const string MessageOutputMark = "Message:";
        private const string StopOutputMark = "Stop:";
        private const string ErrorOutputMark = "Error:";
        private const string VarningOutputMark = "Varning:";

        /// <summary>
        /// CallAsyncProcess and CallAsyncPause set this false before their first await and true
        /// when they finish, and the waiting loops poll it. Because both share it, a process wait
        /// and a pause must not overlap.
        /// </summary>
        private bool asyncDone;

        /// <summary>
        /// Holds the exception captured from RunProcessAsync; WaitForAsyncProcess rethrows it on
        /// the calling thread so its catch can log it.
        /// </summary>
        private Exception asyncError;


        public WatchedProcess()
        {
            _ToolPath = string.Empty;
            _CmdLine = string.Empty;
            _ProcessMessage = string.Empty;
            _LogProcessTypeTestFilter = LogFileRecord.LogProcessType.Unknown;

        }

        public  WatchedProcess(string ToolPath, string CmdLine, string ProcessMessage)
        {
            _ToolPath = ToolPath;
            _CmdLine = CmdLine;
            _ProcessMessage = ProcessMessage;
            _LogProcessTypeTestFilter = LogFileRecord.LogProcessType.Unknown;
        }

        public WatchedProcess(string ToolPath, string CmdLine, string ProcessMessage, LogFileRecord.LogProcessType LogProcessTypeTestFilter)
        {
            _ToolPath = ToolPath;
            _CmdLine = CmdLine;
            _ProcessMessage = ProcessMessage;
            _LogProcessTypeTestFilter = LogProcessTypeTestFilter;
        }

        // zavolani v samostatnem synchronnim procesu:

        public bool Run(ref string logMessageOutput)
        {
            // delete progress bar
            ProcessWatch.ResetProgresBar(100);

            // Every ProcessWatch change made here is undone in the finally block, so the cursor
            // and progress bar return to their defaults whether the tool succeeds or throws.
            ProcessWatch.SetWaitCursor();

            // add process message
            ProcessWatch.AddProcessMessage(_ProcessMessage + " ...", false, false);

            try
            {
                // volame dany proces, vcetne vyhodnocovani konzolove vystupu
               
                Process proc = 	new Process()
				{
					StartInfo = new ProcessStartInfo
					{
						FileName = _ToolPath,
						Arguments = _CmdLine,
						UseShellExecute = false,
						RedirectStandardOutput = true,
						CreateNoWindow = true
					}
				};

                // The loop ends when standard output reaches end of stream, which normally happens
                // when the tool exits or closes its output. The exit code is never examined.
                proc.Start();

                while (!proc.StandardOutput.EndOfStream)
                {
                    var res = proc.StandardOutput.ReadLine();
                    UtilizeOutputText(res, false); // process not redirected and saved to file -> string without mask (false)

                }

                // if checking needed, check results output by logs
                return checkProcessResultIfAvailableByLogs(ref logMessageOutput);
            }
            catch (Exception ex)
            {
                // The log entry names the method, tool path and command line, so the failing call
                // can be repeated from the log alone; the other run methods build the same entry.
                StringBuilder MsgBuilder = new StringBuilder();
                MsgBuilder.AppendLine("Chyba při zpracování procesu!");
                MsgBuilder.AppendLine("\tMetoda: \"" + GetType().Name + "." + System.Reflection.MethodBase.GetCurrentMethod().Name + "\"");
                MsgBuilder.AppendLine("\tProces: \"" + _ToolPath + "\"");
                MsgBuilder.AppendLine("\tPříkazová řádka: \"" + _CmdLine + "\"");
                MsgBuilder.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(MsgBuilder.ToString(), LoggingSupport.LogMessageLevel.Error);

                return false;
            }
            finally
            {
                ProcessWatch.SetDefaultCursor();
                // report text utilized
                ProcessWatch.ResetInfoDescription();
                // report progress bar remove
                ProcessWatch.ResetProgresBar(100);
            }
        }

        // zavolani v serverovem procesu, se zpracovanim vystupu v dedikovanem procesu

        public bool RunWithConsoleOutput(ref string logMessageOutput)
        {
            // delete progress bar
            ProcessWatch.ResetProgresBar(100);

            ProcessWatch.SetWaitCursor();

            // add process message
            ProcessWatch.AddProcessMessage(_ProcessMessage + " ...", false, false);

            // SystemSupport.CreateCmdProcess must run before the tool starts, because the tool
            // receives that helper's write handle as its last argument. TerminateCmdProcess in the
            // finally block closes the helper on every path.
            try
            {
                // create dedicated process for console output, used for console ouput
                // of command calls

                SystemSupport.CreateCmdProcess();

                // volame dany proces, vcetne vyhodnocovani konzolove vystupu

                Process proc = new Process()
                {
                    StartInfo = new ProcessStartInfo
                    {
                        FileName = _ToolPath,
                        Arguments = _CmdLine + SystemSupport.GetCmdProcHWrite().ToString(),
                        UseShellExecute = false
                    }
                };

                // The handle value is appended to _CmdLine with no separator, so the command line
                // must already end with whatever the tool expects before it.
                proc.Start();
 
                string resp = string.Empty;
                bool exited = false;

                do
                {
                    // Polling continues after the tool has exited until a read returns no more
                    // output, so lines written just before the exit are still processed.
                    exited = proc.HasExited;
                    // The exit flag is read before the output. If the tool exits between the two
                    // calls, the next iteration reads once more instead of leaving its last lines
                    // unread.
                    resp = SystemSupport.ReadFromCmdProcess();
                    if (resp != String.Empty)
                    {
                        // One read may hold several lines. Empty entries are dropped, and each
                        // line is handled with RecodeMaskNewLine false.
                        var lines = resp.Split(new[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries);

                        foreach (string line in lines)
                            UtilizeOutputText(line);
                    }
                }
                while (!exited || resp != String.Empty);
            

                // if checking needed, check results output by logs
                return checkProcessResultIfAvailableByLogs(ref logMessageOutput); 
            }
            catch (Exception ex)
            {
                StringBuilder MsgBuilder = new StringBuilder();
                MsgBuilder.AppendLine("Chyba při zpracování procesu!");
                MsgBuilder.AppendLine("\tMetoda: \"" + GetType().Name + "." + System.Reflection.MethodBase.GetCurrentMethod().Name + "\"");
                MsgBuilder.AppendLine("\tProces: \"" + _ToolPath + "\"");
                MsgBuilder.AppendLine("\tPříkazová řádka: \"" + _CmdLine + "\"");
                MsgBuilder.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(MsgBuilder.ToString(), LoggingSupport.LogMessageLevel.Error);

                return false;
            }
            finally
            {
                ProcessWatch.SetDefaultCursor();
                // report text utilized
                ProcessWatch.ResetInfoDescription();
                // report progress bar remove
                ProcessWatch.ResetProgresBar(100);

                SystemSupport.TerminateCmdProcess();
            }
        }
 
        // kontrola vystupu pres log soubory v logovacim adresari

        private bool checkProcessResultIfAvailableByLogs(ref string logMessageOutput)
        {
            bool Success = true; // always true by OutputProcessor

            // check log file, if usage was setup
            if (_LogProcessTypeTestFilter != LogFileRecord.LogProcessType.Unknown)
            {
                // The check covers log files of the current LogID and LogFolder filtered by type.
                // Any level above Warning fails the run, and GetMaxLogMessageLevel writes the
                // collected text into logMessageOutput.
                string currLogID = LoggingSupport.LogID;
                string currLogFolder = LoggingSupport.LogFolder;
                LogFileList CheckList = new LogFileList(currLogID, currLogFolder, _LogProcessTypeTestFilter);

                if (CheckList.GetMaxLogMessageLevel(ref logMessageOutput) > LoggingSupport.LogMessageLevel.Warning)
                    Success = false;
            }

            // The closing message ends in '.' to complete the earlier " ..." message and is added
            // only on success.
            if (Success)
                ProcessWatch.AddProcessMessage(_ProcessMessage + ".", true, true);

            return Success;
        }

        /// <summary>
        /// The Error, Stop, Varning and Message markers open a modal box captioned with
        /// _ProcessMessage, so reading further output waits until the user closes it. Stop and
        /// Varning both use the warning icon.
        /// </summary>
        private void UtilizeOutputText(string Text, bool RecodeMaskNewLine = false)
        {    
            // For "ProcentHotovo:45;" the marker is cut, the text before ';' is "45", and the bar
            // is set to 45. A progress line without ';' passes -1 to Substring and throws, and
            // non-numeric text makes int.Parse throw; in both Run methods either error ends the
            // run through their catch.
            if (Text.StartsWith(ProcOutputMark))
            {
                Text = Text.Substring(ProcOutputMark.Length);
                int Index = Text.IndexOf(";");
                Text = Text.Substring(0, Index);
                ProcessWatch.SetProgresBarValue(int.Parse(Text));
            }
            else if (Text.StartsWith(CommentOutputMark))
                // text only informative, not also using not-transfer chars \r and \n
                ProcessWatch.SetInfoDescription(getPromptFromConsoleOutputText(Text, RecodeMaskNewLine));
            else if (Text.StartsWith(ErrorOutputMark))
                System.Windows.Forms.MessageBox.Show(getPromptFromConsoleOutputText(Text, RecodeMaskNewLine), _ProcessMessage, MessageBoxButtons.OK, MessageBoxIcon.Error);
            else if (Text.StartsWith(StopOutputMark))
                System.Windows.Forms.MessageBox.Show(getPromptFromConsoleOutputText(Text, RecodeMaskNewLine), _ProcessMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            else if (Text.StartsWith(VarningOutputMark))
                System.Windows.Forms.MessageBox.Show(getPromptFromConsoleOutputText(Text, RecodeMaskNewLine), _ProcessMessage, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            else if (Text.StartsWith(MessageOutputMark))
                System.Windows.Forms.MessageBox.Show(getPromptFromConsoleOutputText(Text, RecodeMaskNewLine), _ProcessMessage, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
        
        /// <summary>
        /// Strips whichever marker is present and keeps the text up to the first ';', or all of it
        /// when there is none: "Comment:row2;row1;" yields "row2".
        /// </summary>
        private string getPromptFromConsoleOutputText(string Text, bool RecodeMaskNewLine = false)
        {

            // obtain choosied text
            if (Text.StartsWith(CommentOutputMark))
                Text = Text.Substring(CommentOutputMark.Length);
            else if (Text.StartsWith(ErrorOutputMark))
                Text = Text.Substring(ErrorOutputMark.Length);
            else if (Text.StartsWith(StopOutputMark))
                Text = Text.Substring(StopOutputMark.Length);
            else if (Text.StartsWith(VarningOutputMark))
                Text = Text.Substring(VarningOutputMark.Length);
            else if (Text.StartsWith(MessageOutputMark))
                Text = Text.Substring(MessageOutputMark.Length);

            // mask end with ';' or last
            int EndIndex = 0;
            int Index = 0;
            // The body always runs exactly once: a found ';' ends the loop because Index is not
            // -1, and a missing one sets EndIndex to the length, which also ends it.
            do
            {
                Index = Text.IndexOf(";", EndIndex);
                if(Index != -1)
                    EndIndex = Index;
                else
                    EndIndex = Text.Length;
            }
            while (Index == -1 && EndIndex < Text.Length);
            // After the cut, when RecodeMaskNewLine is true, each pair of tab characters becomes
            // CRLF, so "a\t\tb" turns into "a" and "b" on two lines.
            Text = Text.Substring(0, EndIndex);

            // when process called redirected through cmd.exe with output in external file,
            // output text is sended to that file as unprocessed string
              
            if (RecodeMaskNewLine)
                Text = Text.Replace(new string(new char[] { '\t', '\t' }), "\r\n");

            return Text;
        }
 
        /// <summary>
        /// Blocks the caller while keeping the message loop running. Returns true only when the
        /// process task completed without an exception. The optional pauses run before and after it
        /// through WaitForAsyncPause, and a value of 0 skips them.
        /// </summary>
        public bool WaitForAsyncProcess(double PauseBefore = 0, double PauseAfter = 0)
        {
            // add process message
            ProcessWatch.AddProcessMessage(_ProcessMessage + " ...", false, false);

            try
            {
                // call last x.x sec
                if(PauseBefore != 0)
                    WaitForAsyncPause(PauseBefore);

                // volame dany proces, vcetne vyhodnocovani konzolove vystupu
                CallAsyncProcess();
                // If RunProcessAsync throws, asyncDone is still set and the error is rethrown here.
                do
                {
                    // Sleeping 20 ms and then calling DoEvents keeps the window responsive and
                    // lets work posted to this thread run, such as the continuation of the awaited
                    // task. The loop exits once asyncDone is set.
                    System.Threading.Thread.Sleep(20);
                    Application.DoEvents();
                }
                while (!asyncDone);

                // Rethrowing here sends the captured error into the catch below, which logs it and
                // returns false.
                if (asyncError != null)
                    throw asyncError;

                // call last x.x sec
                if (PauseAfter != 0)
                    WaitForAsyncPause(PauseAfter);

                // add process message done
                ProcessWatch.AddProcessMessage(_ProcessMessage + ".", true, true);

                return true;
            }
            catch (Exception ex)
            {
                StringBuilder MsgBuilder = new StringBuilder();
                MsgBuilder.AppendLine("Chyba při zpracování procesu!");
                MsgBuilder.AppendLine("\tMetoda: \"" + GetType().Name + "." + System.Reflection.MethodBase.GetCurrentMethod().Name + "\"");
                MsgBuilder.AppendLine("\tProces: \"" + _ToolPath + "\"");
                MsgBuilder.AppendLine("\tPříkazová řádka: \"" + _CmdLine + "\"");
                MsgBuilder.AppendLine("\tText chyby:\r\n" + ex.Message);
                LoggingSupport.WriteLog(MsgBuilder.ToString(), LoggingSupport.LogMessageLevel.Error);

                return false;
            }
            finally
            {
                // set cursor nature
                ProcessWatch.SetDefaultCursor();
                // report text utilized
                ProcessWatch.ResetInfoDescription();
                // report progress bar remove
                ProcessWatch.ResetProgresBar(100);
            }
        }

        // co se stane po skonceni behu procesu pred jeho terminaci

        private async void CallAsyncProcess()
        {
            // These assignments run synchronously before the first await, so the flag is already
            // false when WaitForAsyncProcess starts polling. Being async void, the method cannot
            // be awaited and reports only through these fields.
            asyncDone = false;
            asyncError = null;

            try
            {
                SystemSupport oSyst = new SystemSupport();
                await oSyst.RunProcessAsync(_ToolPath, _CmdLine);
            }
            catch (Exception ex)
            {
                asyncError = ex;
            }
            finally
            {
                // Set in finally so that the polling loop ends on both success and failure.
                asyncDone = true;
            }
        }

        /// <summary>
        /// Waits for period through SystemSupport.AsyncPause while pumping messages like
        /// WaitForAsyncProcess. It reuses asyncDone, so it must not run while a process wait is in
        /// progress.
        /// </summary>
        public void WaitForAsyncPause(double period)
        {
            CallAsyncPause(period);

            do
            {
                System.Threading.Thread.Sleep(20);
                Application.DoEvents();
            }
            while (!asyncDone);
        }

        private async void CallAsyncPause(double period)
        {
            asyncDone = false;
            await SystemSupport.AsyncPause(period);

            asyncDone = true;
        }

    }
}
