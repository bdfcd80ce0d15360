/*
 * Runs a subclass's window-handle action under a time limit and forcibly ends it if it overruns.
 * GoAsync schedules tryRunHandleAction on a one-shot timer and waits for tscInnerTaskThreadId and
 * taskCompletionSource to be completed. It then schedules a terminate timer that clears those
 * sources; if the recorded thread still exists, a clean timer calls TerminateThread on it five
 * seconds later. GoInSingleThread instead runs Go on a dedicated background thread and terminates
 * it by its Win32 id if it outlives MillisecondsTimeout. Each timer field is non-null only while
 * its timer is pending, and the scheduling method waits for null, so each stage is serialized.
 * Progress builds up in logText, which is written to the log only when termination fails.
 */
using System;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading;
using System.Threading.Tasks;
using ThreadState = System.Diagnostics.ThreadState;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared.WindowHandling
{
    internal abstract class WindowHandleDevice
    {
        #region ForModuleUse
        /// <summary>
        /// Gains one entry per addLogText call for the life of the instance; nothing here clears
        /// it.
        /// </summary>
        protected string logText = "";
        #endregion

        #region ForPublicUse
        //Handle musi být deklarován jako IntPtr. Kromě toho, že handle je unikátní,
        //nemá žádný vztah k velikosti (int velikosti), bude fungovat pouze, když je IntPtr.
        protected nint _hWnd;
        public nint hWnd
        {
            get { return _hWnd; }
            set { _hWnd = value; }
        }

        /// <summary>
        /// Also bounds the wait in GoInSingleThread and sets the delay of the terminate timer in
        /// TerminateInnerTask.
        /// </summary>
        protected int millisecondsTimeout = 500;
        /// <summary>
        /// Read or write value influences method GoAsync
        /// </summary>
        public int MillisecondsTimeout
        {
            get { return millisecondsTimeout; }
            set { millisecondsTimeout = value; }
        }

        /// <summary>
        /// Sets how long the action waits before it starts. It is the initialize timer's interval
        /// in GoAsync and an awaited Task.Delay in GoInSingleThread, where 0 or less skips the
        /// delay.
        /// </summary>
        protected int innerTaskStartDelay = 50;
        public int InnerTaskStartDelay
        {
            get { return innerTaskStartDelay; }
            set { innerTaskStartDelay = value; }
        }

        #endregion

        #region AbstractMembersAndFunctions
        /// <summary>
        /// ClassName prefixes every log entry; Go is what GoInSingleThread runs on its worker
        /// thread, and tryRunHandleAction is what the initialize timer runs.
        /// </summary>
        protected abstract string ClassName { get; }
        public abstract bool Go();
        protected abstract void tryRunHandleAction();
        #endregion

        protected Thread? windowHandleThread;

        protected TaskCompletionSource<bool> taskCompletionSource;
        /// <summary>
        /// Carries the Win32 id of the thread doing the inner work, which GoAsync copies into
        /// innerTaskThreadId; 0 means unknown and disables cleanup.
        /// </summary>
        protected TaskCompletionSource<int> tscInnerTaskThreadId;
        protected int innerTaskThreadId;

        /// <summary>
        /// Snapshots taken by TerminateInnerTask, so the delayed terminate handler acts on the run
        /// that scheduled it even if a later run has replaced the live fields.
        /// </summary>
        private TaskCompletionSource<bool>? terminateSource;
        private int terminateThreadId;
        private int cleanThreadId;
        private int windowHandleOsThreadId;

        /// <summary>
        /// Returns the Win32 thread id, which is what OpenThread and ProcessThread.Id use; managed
        /// thread ids differ from it.
        /// </summary>
        [DllImport("kernel32.dll")]
        private static extern uint GetCurrentThreadId();

        protected System.Timers.Timer tmrInitialize;
        protected System.Timers.Timer tmrTerminate;

        /// <summary>
        /// New completion sources are created before the wait loop, so GoAsync can await them at
        /// once. The loop polls every 60 ms until a previous initialize timer has fired and nulled
        /// itself. An interval of 0 is raised to 1 because System.Timers.Timer rejects a zero
        /// interval.
        /// </summary>
        protected void InitializeInnerTask()
        {
            taskCompletionSource = new TaskCompletionSource<bool>();
            tscInnerTaskThreadId = new TaskCompletionSource<int>();

            while (tmrInitialize != null)
            {
                Thread.Sleep(60);
            }
            if (innerTaskStartDelay == 0)
            {
                innerTaskStartDelay = 1;
            }
            tmrInitialize = new System.Timers.Timer(innerTaskStartDelay);
            tmrInitialize.AutoReset = false;
            tmrInitialize.Elapsed += TmrInitialize_Elapsed;
            addLogText(nameof(InitializeInnerTask),"01", null);
            tmrInitialize.Start();
            addLogText(nameof(InitializeInnerTask),"02", null);
        }


        /// <summary>
        /// Waits for any pending terminate timer, then snapshots this run's completion source and
        /// thread id and arms a one-shot timer that fires after millisecondsTimeout.
        /// </summary>
        protected void TerminateInnerTask()
        {
            while (tmrTerminate != null)
            {
                Thread.Sleep(60);
            }
            terminateSource = taskCompletionSource;
            terminateThreadId = innerTaskThreadId;
            tmrTerminate = new System.Timers.Timer(millisecondsTimeout);
            tmrTerminate.AutoReset = false;
            tmrTerminate.Elapsed += TmrTerminate_Elapsed;
            addLogText(nameof(TerminateInnerTask), "01", null);
            tmrTerminate.Start();
            addLogText(nameof(TerminateInnerTask), "02", null);
        }


        /// <summary>
        /// Returns the value of taskCompletionSource if it completes within millisecondsTimeout,
        /// otherwise false. The thread id wait is capped at 5000 ms and falls back to 0 on timeout
        /// or fault. TerminateInnerTask runs after both waits, timed out or not. With the defaults
        /// of 50 and 500 ms, the action starts after about 50 ms, and the result wait lasts up to
        /// 500 ms after the thread id arrives.
        /// </summary>
        public async Task<bool> GoAsync()
        {
            var retVal = false;
            addLogText(nameof(GoAsync), "01", null);
            InitializeInnerTask();
            addLogText(nameof(GoAsync), "02", null);

            try
            {
                using var cancellationTokenSource = new CancellationTokenSource(5000);
                innerTaskThreadId = await tscInnerTaskThreadId.Task.WaitAsync(cancellationTokenSource.Token);
            }
            catch 
            {
                innerTaskThreadId = 0;
            }

            try
            {
                using var cancellationTokenSource = new CancellationTokenSource(millisecondsTimeout);
                retVal = await taskCompletionSource.Task.WaitAsync(cancellationTokenSource.Token);
            }
            catch (Exception)
            {
                addLogText(nameof(GoAsync), "03 (timeout)", null);
            }
            addLogText(nameof(GoAsync), "04", null);
            TerminateInnerTask();

            addLogText(nameof(GoAsync), "05", null);
            return retVal;
        }
        /// <summary>
        /// Runs on a thread-pool thread. Exceptions from tryRunHandleAction are only logged, and
        /// the finally block nulls tmrInitialize, which releases any InitializeInnerTask waiting in
        /// its loop.
        /// </summary>
        private void TmrInitialize_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            tmrInitialize.Stop(); 
            tmrInitialize.Elapsed -= TmrInitialize_Elapsed;
            try
            {
                addLogText(nameof(TmrInitialize_Elapsed), "01", null);
                tryRunHandleAction();
                addLogText(nameof(TmrInitialize_Elapsed), "02", null);
            }
            catch (Exception ex)
            {
                addLogText(nameof(TmrInitialize_Elapsed), "03", ex);
            }
            finally
            {
                tmrInitialize.Dispose();
                tmrInitialize = null;
            }
        }
        /// <summary>
        /// Clears the live completion sources only if no newer run has replaced them since
        /// TerminateInnerTask. A recorded thread that still appears in the process and is not
        /// Terminated gets a further clean pass. Nulling tmrTerminate at the end releases a waiting
        /// TerminateInnerTask.
        /// </summary>
        private void TmrTerminate_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            tmrTerminate.Stop();
            tmrTerminate.Elapsed -= TmrTerminate_Elapsed;
            addLogText(nameof(TmrTerminate_Elapsed), "01", null);
            //uklízecí část
            if (taskCompletionSource == terminateSource)
            {
                taskCompletionSource = null;
                tscInnerTaskThreadId = null;
            }
            if (terminateThreadId != 0 && getThreadStateById(terminateThreadId) != ThreadState.Terminated)
            {
                //je ještě třeba k očistě
                CleanInnerTask();
            }               
            addLogText(nameof(TmrTerminate_Elapsed), "02", null);
            tmrTerminate.Dispose();
            tmrTerminate = null;
        }

        protected System.Timers.Timer tmrClean;
        /// <summary>
        /// Waits for any pending clean timer, copies terminateThreadId, and arms a one-shot 5000 ms
        /// timer, so the thread gets one more grace period before it is killed.
        /// </summary>
        protected void CleanInnerTask()
        {
            while (tmrClean != null)
            {
                Thread.Sleep(60);
            }
            cleanThreadId = terminateThreadId;
            tmrClean = new System.Timers.Timer(5000);
            tmrClean.AutoReset = false;
            tmrClean.Elapsed += TmrClean_Elapsed;
            addLogText(nameof(CleanInnerTask), "01", null);
            tmrClean.Start();
            addLogText(nameof(CleanInnerTask), "02", null);
        }
        /// <summary>
        /// Re-checks the thread state after the grace period and calls destroyWindowHandleThread
        /// only if the thread is still present and not Terminated.
        /// </summary>
        private void TmrClean_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            tmrClean.Stop();
            tmrClean.Elapsed -= TmrClean_Elapsed;
            addLogText(nameof(TmrClean_Elapsed), "01", null);
            if (cleanThreadId != 0 && getThreadStateById(cleanThreadId) != ThreadState.Terminated)
            {
                destroyWindowHandleThread(cleanThreadId);
            }
            addLogText(nameof(TmrClean_Elapsed), "02", null);
            tmrClean.Dispose();
            tmrClean = null;
        }

        /// <summary>
        /// Returns true only when the worker thread ends within millisecondsTimeout; the result of
        /// Go itself is not used. IsAlive is polled every 20 ms, and the cancelled Task.Delay
        /// throws at the deadline, which ends the loop. IsBackground keeps the thread from holding
        /// the process open.
        /// </summary>
        public async Task<bool> GoInSingleThread()
        {
            var retVal = false;

            addLogText(nameof(GoInSingleThread), "01", null);
            if (InnerTaskStartDelay > 0)
            {
                await Task.Delay(InnerTaskStartDelay);
            }
            // Reset so that a stale id from an earlier run is not reused; ExecuteHandleAction sets
            // it on the new thread.
            windowHandleOsThreadId = 0;
            windowHandleThread = new Thread(ExecuteHandleAction);
            windowHandleThread.IsBackground = true;
            windowHandleThread.Start();
            using (var cancellationTokenSource = new CancellationTokenSource(millisecondsTimeout))
            {
                try
                {
                    do
                    {
                        await Task.Delay(20, cancellationTokenSource.Token);
                    }
                    while (windowHandleThread.IsAlive);
                }
                catch (Exception ex)
                {
                    addLogText(nameof(GoInSingleThread), "02(timeout)", ex);
                }
            }

            if (windowHandleThread.IsAlive)
            {
                addLogText(nameof(GoInSingleThread), "03(timeout)", null);
                // The Win32 thread id recorded by the worker thread is passed to OpenThread.
                destroyWindowHandleThread(windowHandleOsThreadId);
            }
            else
            {
                addLogText(nameof(GoInSingleThread), "04", null);
                retVal = true;
            }

            return retVal;
        }

        /// <summary>
        /// metoda startuje jako handle vlákno předpokládaného okna
        /// </summary>
        private void ExecuteHandleAction()
        {
            // Records the OS thread id first so GoInSingleThread can terminate this thread.
            // Exceptions from Go are logged instead of escaping, since an unhandled exception on a
            // thread ends the process.
            try
            {
                windowHandleOsThreadId = (int)GetCurrentThreadId();
                addLogText(nameof(ExecuteHandleAction), "01", null);

                Go();

                addLogText(nameof(ExecuteHandleAction), "02", null);
            }
            catch (Exception ex)
            {
                addLogText(nameof(ExecuteHandleAction), "03", ex);
            }

        }

        /// <summary>
        /// Opens the thread with access flags 3u and calls TerminateThread with exit code 1. A
        /// false return with last Win32 error 0 still counts as success. The accumulated logText is
        /// written as an error only when the outcome is not success.
        /// </summary>
        private void destroyWindowHandleThread(int threadId)
        {
            IntPtr hThread = SupportStaticDLLsAndConstants.OpenThread(3u, false, (uint)threadId);
            bool retVal = false;
            try
            {
                retVal = SupportStaticDLLsAndConstants.TerminateThread(hThread, 1);
                if (retVal)
                {
                    addLogText(nameof(destroyWindowHandleThread), "01", null);
                }
                else
                {
                    //zde je průser
                    var errorCode = Marshal.GetLastWin32Error();
                    if (errorCode == 0)
                    {
                        retVal = true;
                        addLogText(nameof(destroyWindowHandleThread), "02", null, lastWin32Error: true);
                    }
                    else
                    {
                        addLogText(nameof(destroyWindowHandleThread), "03", null, lastWin32Error: true);
                    }
                }
            }
            catch (Exception ex)
            {
                addLogText(nameof(destroyWindowHandleThread), "04", ex);
            }
            finally
            {
                if (!retVal)
                {
                    LoggingSupport.WriteLog(logText, LoggingSupport.LogMessageLevel.Error);
                }
            }
        }

        /// <summary>
        /// Scans the current process's threads by OS id. An id that is not found is reported as
        /// Terminated, so a thread that has already exited needs no cleanup.
        /// </summary>
        private ThreadState getThreadStateById(int threadId)
        {
            var retValThreadState = ThreadState.Terminated;

            ProcessThreadCollection currentThreads = Process.GetCurrentProcess().Threads;
            foreach (ProcessThread thread in currentThreads)
            {
                if (thread.Id == threadId)
                {
                    retValThreadState = thread.ThreadState;
                    addLogText(nameof(getThreadStateById), "01", null, addition: $"threadId = {threadId}, threadState = {retValThreadState}");
                    break;
                }
            }

            addLogText(nameof(getThreadStateById), "02", null, addition: $"threadId = {threadId}, threadState = {retValThreadState}");
            return retValThreadState;
        }

        /// <summary>
        /// Appends a line "ClassName.function [controlPoint] - timestamp" with seven fractional
        /// second digits. When given, the exception message, the addition text and the last Win32
        /// error follow on their own lines.
        /// </summary>
        protected void addLogText(string functionName, string controlPoint, Exception? e, string addition="", bool lastWin32Error = false)
        {
            logText += $"{ClassName}.{functionName} [{controlPoint}] - {DateTime.Now.ToString("yyyy'-'MM'-'dd'T'HH':'mm':'ss.fffffff")}{Environment.NewLine}";
            if (e != null)
            {
                logText += $"{e.Message}{Environment.NewLine}";
            }
            if (addition != "")
            {
                logText += $"{addition}{Environment.NewLine}";
            }
            if (lastWin32Error)
            {
                logText += $"{Marshal.GetLastWin32Error()}{Environment.NewLine}";
            }
        }

    }
}
