/*
 * Sends one command line to a connected pipe client and returns the client's answer. SetName
 * stores the pipe name. Each SendWithResponse call takes a static semaphore, so sends from every
 * instance in the process run one at a time; it then creates a single-instance server stream,
 * writes the command and reads lines until one starting with return_ arrives.
 * SendWithResponseCommand runs this on a background thread under a timeout that the constructor
 * reads from the current user's registry, while SendNamedValue waits without a timeout.
 */
using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Threading.Tasks;
using System.IO.Pipes;
using System.IO;
using Syvafen.Fenix.NamedPipesLibrary.Models.Interfaces;
using Syvafen.Fenix.NamedPipesLibrary.Models.Constants;
using System.Diagnostics;
using Microsoft.Win32;

namespace Syvafen.Fenix.NamedPipesLibrary.Models
{
    [ComVisible(true)]
    [Guid(ContractGuids.NamedPipeServerClass)]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    [ComSourceInterfaces(typeof(IServerCallBack))]
    public class NamedPipeServer : INamedPipeServer
    {
        /// <summary>
        /// Static, so it serializes sends across every NamedPipeServer in the process;
        /// SendWithResponse releases it in its finally block.
        /// </summary>
        private static SemaphoreSlim SlowStuffSemaphore = new SemaphoreSlim(1, 1);
        /// <summary>
        /// Set only by SetName, which must run before any send.
        /// </summary>
        private string pipeName;

        /// <summary>
        /// Either supplied with a timeout by SendWithResponseOnBackground, or created and disposed
        /// by SendWithResponse itself; StopServerPipe cancels whichever one is current.
        /// </summary>
        public CancellationTokenSource ServerPipeCancellationTokenSource { get => _serverPipeCancellationTokenSource; set => _serverPipeCancellationTokenSource = value; }
        public NamedPipeServerStream NamedPipe { get => _namedPipe; set => _namedPipe = value; }
        private CancellationTokenSource _serverPipeCancellationTokenSource;
        private NamedPipeServerStream _namedPipe;
        /// <summary>
        /// In seconds; read in the constructor, and 30 when the value is missing or cannot be
        /// parsed.
        /// </summary>
        private int startModuleTimeout;
        /// <summary>
        /// Subkey of HKEY_CURRENT_USER that holds the settings read below.
        /// </summary>
        private const string _HKCURegKeyFenixFenixNastaveni = @"SOFTWARE\VELTETRA\Fenix\Fenix\Nastaveni\";

        public string SendWithResponseCommand(string commandText)
        {
            return SendWithResponseOnBackground(commandText, false);
        }

        public NamedPipeServer()
        {
            readStartModuleTimeout();
        }
        /// <summary>
        /// A non-numeric value or any exception falls back to 30 seconds.
        /// </summary>
        private void readStartModuleTimeout()
        {
            try
            {
                if (!int.TryParse(getCurrentUserSpoustecSettingValue("StartModuleTimeout", "30", _HKCURegKeyFenixFenixNastaveni), out int val))
                {
                    val = 30;
                }
                this.startModuleTimeout = val;
            }
            catch
            {
                this.startModuleTimeout = 30;
            }
        }
        /// <summary>
        /// Returns defaultValue when the subkey or the value is absent or any error occurs, and
        /// otherwise the string form of the stored value; the key is opened read-only.
        /// </summary>
        private static string getCurrentUserSpoustecSettingValue(string name, string defaultValue = "", string subKeyName = _HKCURegKeyFenixFenixNastaveni)
        {
            try
            {
                RegistryKey settingsKey = Registry.CurrentUser.OpenSubKey(subKeyName);
                if (settingsKey == null)
                {
                    return defaultValue;
                }
                return settingsKey.GetValue(name, defaultValue).ToString();
            }
            catch
            {
                return defaultValue;
            }
        }
        /// <summary>
        /// Returns true when no pipe exists yet. Otherwise it cancels only if the pipe is not
        /// connected or forceStop is set, and returns false for a connected pipe without force; a
        /// source that is already disposed counts as stopped.
        /// </summary>
        public bool StopServerPipe(bool forceStop)
        {
            if (NamedPipe == null)
            {
                return true;
            }
            bool result;
            if (!NamedPipe.IsConnected | forceStop)
            {
                try
                {
                    ServerPipeCancellationTokenSource?.Cancel();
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
        /// Example: name A and value 1 give SendNamedValue|A|1. It passes ignoreAwait true, so the
        /// connection wait has no timeout or token, and .Result blocks the caller until the
        /// exchange ends.
        /// </summary>
        public string SendNamedValue(string name, string value)
        {
            string commandText = "SendNamedValue|" + name + "|" + value;

            return this.SendWithResponse(commandText, true).Result;
        }
        /// <summary>
        /// Asynchronous variant: it passes ignoreAwait false, so the connection is awaited with the
        /// cancellation token instead of blocking.
        /// </summary>
        public Task<string> SendNamedValueTask(string name, string value)
        {
            string commandText = "SendNamedValue|" + name + "|" + value;
            return this.SendWithResponse(commandText);
        }

        public Task<string> SendWithResponse(string commandText)
        {
            return this.SendWithResponse(commandText, false);
        }

        /// <summary>
        /// Runs the send on a background thread while this thread polls every 100 ms. The source
        /// created here carries the timeout, for example 30 s gives 29950 ms. SendWithResponse
        /// adopts this source instead of making its own, so its expiry also cancels the connection
        /// wait.
        /// </summary>
        private string SendWithResponseOnBackground(string commandText, bool ignoreAwait)
        {
            string retVal = string.Empty;
            int msTimeout = ((startModuleTimeout * 1000) - 50);
            // retVal is captured by the lambda, so the worker's out assignment is visible here
            // once the thread has ended.
            Thread thread = new Thread(() =>
            {
                SendWithResponseGetResultInOutParam(commandText, ignoreAwait, out retVal);
            });

            thread.IsBackground = true;
            ServerPipeCancellationTokenSource = new CancellationTokenSource(msTimeout);

            try
            {
                thread.Start();

                do
                {
                    Thread.Sleep(100);

                    // On timeout the worker thread is left running; the catch closes its pipe so
                    // the worker releases the semaphore itself, and an empty string is returned.
                    ServerPipeCancellationTokenSource.Token.ThrowIfCancellationRequested();
                }
                while (thread.IsAlive);
                return retVal;
            }
            catch
            {
                try
                {
                    NamedPipe?.Dispose();
                }
                catch { }
                return string.Empty;
            }
            finally
            {
                // This method owns the source; SendWithResponse marks it with externalRun and
                // leaves its disposal to this block.
                ServerPipeCancellationTokenSource.Dispose();
            };
        }

        private void SendWithResponseGetResultInOutParam(string commandText, bool ignoreAwait, out string result)
        {
            result = this.SendWithResponse(commandText, ignoreAwait).Result;
        }

        /// <summary>
        /// With ignoreAwait set, the connection and reads block synchronously and ignore the token;
        /// otherwise they are awaited and the connection wait honours the token. Every failure is
        /// swallowed and yields an empty string.
        /// </summary>
        public async Task<string> SendWithResponse(string commandText, bool ignoreAwait)
        {
            await SlowStuffSemaphore.WaitAsync().ConfigureAwait(false);
            string returnValue = string.Empty;
            bool externalRun = false;
            try
            {
                // Reuses a live source set by the caller (externalRun) and leaves its disposal to
                // that caller. A missing or disposed source is replaced by a local one, which the
                // finally block disposes.
                if (ServerPipeCancellationTokenSource == null)
                {
                    ServerPipeCancellationTokenSource = new CancellationTokenSource();
                }
                else
                {
                    externalRun = true;
                    try
                    {
                        // Reading Token on a disposed source throws ObjectDisposedException, which
                        // is how a stale source is detected.
                        var token = ServerPipeCancellationTokenSource.Token;
                    }
                    catch (ObjectDisposedException)
                    {
                        externalRun = false;
                    }
                    if (!externalRun)
                    {
                        ServerPipeCancellationTokenSource = new CancellationTokenSource();
                    }
                }
                // One instance, message mode and 4096-byte buffers; the client connects to this
                // name from CreateClientIn.
                using (NamedPipe = new NamedPipeServerStream(
                pipeName,
                PipeDirection.InOut,
                1,
                PipeTransmissionMode.Message,
                PipeOptions.Asynchronous,
                4096,
                4096))
                {
                    if (ignoreAwait)
                    {
                        NamedPipe.WaitForConnection();
                    }
                    else
                    {
                        await NamedPipe.WaitForConnectionAsync(ServerPipeCancellationTokenSource.Token);
                    }

                    try
                    {
                        using (var sw = new StreamWriter(NamedPipe))
                        using (var sr = new StreamReader(NamedPipe))
                        {
                            sw.AutoFlush = true;
                            // The command goes out as one line, which the client treats as the key
                            // of its request.
                            sw.WriteLine(commandText);
                            NamedPipe.WaitForPipeDrain();
                            do
                            {
                                string ln;
                                if (ignoreAwait)
                                {
                                    ln = sr.ReadLineAsync().Result;
                                }
                                else
                                {
                                    ln = await sr.ReadLineAsync();
                                }
                                // A closed pipe or end of stream ends the loop with returnValue
                                // still empty.
                                if (!NamedPipe.IsConnected || ln == null)
                                {
                                    break;
                                }
                                else
                                {
                                    // The answer line is return_ plus the value, so Substring(7)
                                    // strips the seven-character prefix: return_OK yields OK. Any
                                    // other line is written back to the client and reading
                                    // continues.
                                    if (ln.StartsWith("return_"))
                                    {
                                        returnValue = ln.Substring(7);
                                        break;
                                    }
                                    sw.WriteLine(ln);
                                }
                            }
                            while (NamedPipe.IsConnected);
                        }
                    }
                    catch (IOException)
                    {
                    }
                    try
                    {
                        // A pipe the client has already closed is left alone, and errors while
                        // disconnecting are ignored.
                        if (NamedPipe.IsConnected)
                        {
                            NamedPipe.Disconnect();
                        }
                    }
                    catch
                    {
                        //ignore
                    }
                }
            }
            catch (Exception)
            {
            }
            finally
            {
                // Released on every path, including timeouts and errors, so the next send can
                // proceed.
                SlowStuffSemaphore.Release();
                if (!externalRun)
                {
                    ServerPipeCancellationTokenSource.Dispose();
                }
            }

            return returnValue;
        }

        /// <summary>
        /// Uses the same name format as NamedPipeClient.CreateClientIn: a negative processId means
        /// the current process, so pipeChar S in process 1234 gives module_1234_S.
        /// </summary>
        public void SetName(string module, string pipeChar, int processId)
        {
            pipeName = $"module_{(processId < 0 ? Process.GetCurrentProcess().Id : processId)}_{pipeChar}";
        }

    }
}
