/*
 * Runs a named-pipe client that answers one request per connection by raising a COM event.
 * CreateClientIn builds the pipe name and starts CreateClientPipe, which reconnects in a loop
 * until its cancellation source is cancelled. On each pass it reads one key line, and
 * TriggerRetrivePipeCommand records a pending entry and starts a 100 ms one-shot timer.
 * Tmr_Elapsed then calls the RetrivePipeCommand subscriber on a timer thread and stores its
 * answer. The pipe loop polls the shared, locked list for that answer and writes it back with a
 * "return_" prefix.
 */
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;
using Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.IO.Pipes;
using System.Linq;
using System.Runtime.InteropServices;
using System.Threading;
using System.Threading.Tasks;
using System.Timers;
using Timer = System.Timers.Timer;

namespace Syvafen.Fenix.NamedPipesLibrary.Models
{
    [ComVisible(true)]
    [Guid(ContractGuids.NamedPipeClientClass)]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    [ComSourceInterfaces(typeof(IClientCallBack))]
    public class NamedPipeClient : INamedPipeClient
    {

        /// <summary>
        /// Replaced on each CreateClientPipe call; cancelling it through CancelClientPipe ends the
        /// reconnect loop.
        /// </summary>
        public CancellationTokenSource ClientPipeCancellationTokenSource { get => _clientPipeCancellationTokenSource; set => _clientPipeCancellationTokenSource = value; }
        /// <summary>
        /// Seconds allowed for the first connection only; the default 30 gives 30 * 1000 - 50 =
        /// 29950 ms.
        /// </summary>
        [ComVisible(false)]
        public int StartModuleTimeout { get => startModuleTimeout; set => startModuleTimeout = value; }
        /// <summary>
        /// Created anew for every handler call in Tmr_Elapsed; CancelCurrentCommand cancels
        /// whichever one is current.
        /// </summary>
        public CancellationTokenSource ClientCommandCancellationTokenSource { get => _clientCommandCancellationTokenSource; set => _clientCommandCancellationTokenSource = value; }

        /// <summary>
        /// Non-null while a handler call is pending; TriggerRetrivePipeCommand starts no new timer
        /// while it is set, and the pipe loop clears it after each reply.
        /// </summary>
        private Timer tmr = null;
        /// <summary>
        /// Key of the request that the pending timer passes to the handler and under which its
        /// result is stored.
        /// </summary>
        private string _sendText;
        public delegate string RetrivePipeCommand_Delegate(string Text);
        public event RetrivePipeCommand_Delegate RetrivePipeCommand;
        /// <summary>
        /// Pairs of request key and handler result, shared by the pipe loop and the timer thread
        /// and accessed only under _retriveLock; an empty Value means the answer is still pending.
        /// </summary>
        private List<(string Key, string Value)> RetrivePipeCommandReturnValue = new List<(string, string)>();
        private readonly object _retriveLock = new object();
        private CancellationTokenSource _clientPipeCancellationTokenSource;
        private CancellationTokenSource _clientCommandCancellationTokenSource;
        public NamedPipeClientStream NamedPipe { get => _namedPipe; set => _namedPipe = value; }
        private NamedPipeClientStream _namedPipe;
        private int startModuleTimeout = 30;

        /// <summary>
        /// Returns as soon as CreateClientPipe reaches its first await, because that method is
        /// async void; connection errors never reach the caller.
        /// </summary>
        public void CreateClientIn(string module, string pipeChar, int processId)
        {
            // Example: processId -1 and pipeChar S in process 1234 give module_1234_S, the format
            // NamedPipeServer.SetName uses. The module argument is not part of the name, and only
            // S gets the time-limited first connect.
            string pipeName = $"module_{(processId < 0 ? Process.GetCurrentProcess().Id : processId)}_{pipeChar}";
            tmr = null;
            CreateClientPipe(pipeName, pipeChar.Equals("S"));
        }

        /// <summary>
        /// Cancels the reconnect loop only when the pipe is not connected or forceStop is set, and
        /// returns false for a connected pipe without force; a source that is already disposed
        /// counts as stopped.
        /// </summary>
        public bool CancelClientPipe(bool forceStop)
        {
            bool result;
            if (!NamedPipe.IsConnected | forceStop)
            {
                try
                {
                    ClientPipeCancellationTokenSource?.Cancel();
                    result = true;
                }
                catch (ObjectDisposedException)
                {
                    result = true;
                }
            }
            else
            {
                return false;
            }
            return result;
        }

        /// <summary>
        /// Same rule as CancelClientPipe, but cancels the token of the current handler call made by
        /// Tmr_Elapsed rather than the pipe loop.
        /// </summary>
        public bool CancelCurrentCommand(bool forceStop)
        {
            bool result;
            if (!NamedPipe.IsConnected | forceStop)
            {
                try
                {
                    ClientCommandCancellationTokenSource?.Cancel();
                    result = true;
                }
                catch (ObjectDisposedException)
                {
                    result = true;
                }
            }
            else
            {
                return false;
            }
            return result;
        }

        /// <summary>
        /// Each pass serves one request on a fresh client stream and then closes it. Cancelling
        /// ClientPipeCancellationTokenSource makes ConnectAsync throw; the outer catch absorbs
        /// this, which ends the loop and disposes the source. Any other exception that escapes ends
        /// the loop the same way.
        /// </summary>
        private async void CreateClientPipe(string pipeName, bool firstRun)
        {
            try
            {
                using (var pipeCancellationToken = ClientPipeCancellationTokenSource = new CancellationTokenSource())
                {
                    while (true)
                    {
                        using (var pipeClient = NamedPipe = new NamedPipeClientStream(
                            ".",
                            pipeName,
                            PipeDirection.InOut,
                            PipeOptions.Asynchronous))
                        {
                            // Only the first connection is time-limited: if no server appears
                            // within StartModuleTimeout seconds less 50 ms, ConnectAsync throws
                            // and the whole client stops. Later passes wait without limit.
                            if (firstRun)
                            {
                                int lTimeout = ((startModuleTimeout * 1000) - 50);
                                await NamedPipe.ConnectAsync(lTimeout, ClientPipeCancellationTokenSource.Token);
                                firstRun = false;
                            }
                            else
                            {
                                await NamedPipe.ConnectAsync(ClientPipeCancellationTokenSource.Token);
                            }
                            if (NamedPipe.IsConnected)
                            {
                                try
                                {
                                    using (var sr = new StreamReader(NamedPipe))
                                    {
                                        string returnValue;
                                        using (var sw = new StreamWriter(NamedPipe))
                                        {
                                            sw.AutoFlush = true;
                                            // The request is a single line, and its text is the
                                            // key under which the answer is stored.
                                            var keyName = await sr.ReadLineAsync();
                                            keyName = keyName ?? string.Empty; // ignore possible null reference
                                            lock (_retriveLock)
                                            {
                                                // Drops any stale answer for the same key, so the
                                                // poll below sees only this request's result.
                                                RetrivePipeCommandReturnValue.RemoveAll(where => where.Key.Equals(keyName));
                                            }

                                            // invoke async action to await retriving of data
                                            TriggerRetrivePipeCommand(keyName);

                                            // Polls up to 45 times with 150 ms pauses, about 6.75
                                            // seconds, for a non-empty result; after that the
                                            // reply reports that nothing was returned.
                                            for (int i = 0; i < 45; i++)
                                            {
                                                lock (_retriveLock)
                                                {
                                                    if (RetrivePipeCommandReturnValue.Exists(where => where.Key.Equals(keyName) && !string.Equals(where.Value, string.Empty)))
                                                    {
                                                        break;
                                                    }
                                                }
                                                await Task.Delay(150);
                                            }

                                            // Diagnostic suffixes appended to the reply: no event
                                            // subscriber, or the timer still pending because the
                                            // handler has not finished.
                                            string Message = "";
                                            if (RetrivePipeCommand == null)
                                            {
                                                Message += " RetrivePipeCommandIsNull ";
                                            }

                                            if (tmr != null)
                                            {
                                                Message += " TimerIsNotNull ";
                                            }

                                            lock (_retriveLock)
                                            {
                                                var existingValue = RetrivePipeCommandReturnValue.FirstOrDefault(where => where.Key.Equals(keyName) && !string.Equals(where.Value, string.Empty));

                                                // FirstOrDefault yields a default tuple with a null
                                                // Key when nothing matched, which marks a missing
                                                // answer. Example: a handler returning OK gives
                                                // return_OK, and an empty or late result gives
                                                // return_NoReturn.
                                                if(existingValue.Key == null)
                                                {
                                                    returnValue = "return_NoReturn" + Message;
                                                }
                                                else
                                                {
                                                    returnValue = "return_" + existingValue.Value + Message;
                                                }

                                            }
                                            // send data back and wait for client to read
                                            await sw.WriteLineAsync(returnValue);
                                            // Waits until the server has read the reply before the
                                            // entry is removed and the pipe closed.
                                            NamedPipe.WaitForPipeDrain();

                                            lock (_retriveLock)
                                            {
                                                RetrivePipeCommandReturnValue.RemoveAll(where => where.Key.Equals(keyName));
                                            }

                                            // A timer still set here means the handler did not
                                            // finish in time. Stopping and clearing it makes
                                            // Tmr_Elapsed discard the late result, because its
                                            // sender no longer matches tmr.
                                            if (tmr != null)
                                            {
                                                tmr.Stop();
                                                tmr.Elapsed -= Tmr_Elapsed;
                                                tmr = null;
                                            }
                                        }
                                    }
                                }
                                catch (Exception)
                                {
                                }
                                finally
                                {
                                    // Closing ends this pass; the loop then builds a new stream
                                    // and waits for the next server connection.
                                    if (NamedPipe.IsConnected) NamedPipe.Close();
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Registers the pending entry before starting the timer, so Tmr_Elapsed finds it. If a
        /// timer is already pending, the call does nothing and this request gets no answer.
        /// </summary>
        private void TriggerRetrivePipeCommand(string sendText)
        {
            if (tmr == null)
            {
                _sendText = sendText;
                lock (_retriveLock)
                {
                    RetrivePipeCommandReturnValue.Add((sendText, string.Empty));
                }
                // One-shot 100 ms timer: the handler runs on a thread-pool thread, which leaves
                // the pipe loop free to poll.
                tmr = new Timer(100);
                tmr.AutoReset = false;
                tmr.Elapsed += Tmr_Elapsed;
                tmr.Start();
            }
        }

        /// <summary>
        /// Runs the handler and stores its result in the entry still holding (key, empty), but only
        /// while this timer is still the current one; the result of a timer the pipe loop already
        /// cleared is dropped.
        /// </summary>
        private void Tmr_Elapsed(object sender, ElapsedEventArgs e)
        {
            tmr.Stop();
            tmr.Elapsed -= Tmr_Elapsed;
            string Text = "";


            try
            {

                using (ClientCommandCancellationTokenSource = new CancellationTokenSource())
                {
                    try
                    {
                        // InvokeCommand calls the handler synchronously and returns a completed
                        // task, so Text is set before Wait runs; any exception from the wait is
                        // swallowed here.
                        this.InvokeCommand(out Text).Wait(ClientCommandCancellationTokenSource.Token);
                    }
                    catch (Exception)
                    {
                    }
                }
            }
            catch (Exception ex)
            {
                // Only an exception outside the inner try reaches here, and its message becomes
                // the stored result.
                Text = $"{ex.Message}";
            }

            bool current = ReferenceEquals(tmr, sender);
            if (current)
            {
                tmr = null;
            }
            lock (_retriveLock)
            {
                // Looks up the exact pair (key, empty); if the pipe loop has already removed that
                // entry, index is -1 and nothing is stored.
                int index = RetrivePipeCommandReturnValue.IndexOf((_sendText, string.Empty));
                if (current && index >= 0)
                {
                    RetrivePipeCommandReturnValue[index] = (_sendText, Text);
                }
            }
        }
        /// <summary>
        /// Reads the event field once, so a subscriber removed concurrently cannot cause a null
        /// call. Without a subscriber the result is Error. If the handler throws, the result is the
        /// placeholder assigned just before the call.
        /// </summary>
        private Task InvokeCommand(out string returnValue)
        {
            RetrivePipeCommand_Delegate receiver = Volatile.Read(ref RetrivePipeCommand);

            returnValue = "Error";
            if (receiver != null)
            {
                try
                {
                    returnValue = "Predano";
                    returnValue = receiver.Invoke(_sendText);
                }
                catch
                {
                    //ignore
                }
            }

            // The work is already done synchronously; the completed task only lets Tmr_Elapsed
            // call Wait on it.
            return Task.CompletedTask;
        }
    }
}
