using Microsoft.Win32;
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Pipes;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace Syvafen.Fenix.UpdateService
{
    /// <summary>
    /// Files, folders, registry, processes and the console channel of the child tools used by the
    /// update service.
    /// </summary>
    class SystemSupport
    {
        private const string MsgTitle = "Aktualizační služba HELIOS Fenix";

        private static AnonymousPipeServerStream cmdPipe;
        private static StringBuilder cmdOutput;

        /// <summary>
        /// %TEMP%\Fenix\UpdateService, created when missing.
        /// </summary>
        public static string GetTempDir()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "Fenix", "UpdateService")).FullName;
        }

        /// <summary>
        /// True when the program does not run from the temp folder yet: its folder's files are then
        /// copied there, so the installation may replace the originals.
        /// </summary>
        public static bool MoveToTempDir()
        {
            string appDir = Path.GetFullPath(AppDomain.CurrentDomain.BaseDirectory).TrimEnd(Path.DirectorySeparatorChar);
            string tempDir = GetTempDir();
            if (string.Equals(appDir, tempDir, StringComparison.OrdinalIgnoreCase))
                return false;

            foreach (string file in Directory.GetFiles(appDir))
                File.Copy(file, Path.Combine(tempDir, Path.GetFileName(file)), true);
            return true;
        }

        public static void RunAppFromTempDir(string[] args)
        {
            string exe = Path.Combine(GetTempDir(), Path.GetFileName(Application.ExecutablePath));
            Process.Start(new ProcessStartInfo(exe, string.Join(" ", args.Select(a => "\"" + a + "\""))) { UseShellExecute = false });
        }

        /// <summary>
        /// %ProgramData%\VELTETRA\Fenix\SubPath, created when missing; empty when it cannot be created.
        /// </summary>
        public static string EnsureFolderInProgramData(string SubPath)
        {
            try
            {
                string root = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "VELTETRA", "Fenix");
                return Directory.CreateDirectory(Path.Combine(root, SubPath.Replace('\\', Path.DirectorySeparatorChar))).FullName;
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLogToTempDir("Složku \"" + SubPath + "\" nelze vytvořit:\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Error);
                return string.Empty;
            }
        }

        /// <summary>
        /// A string value "1"/"true" or "0"/"false"; DefaultValue when it is missing or unreadable.
        /// </summary>
        public static bool GetStringBoolRegistryValue(RegistryHive Hive, string KeyName, string ValueName, bool DefaultValue)
        {
            try
            {
                using (RegistryKey key = RegistryKey.OpenBaseKey(Hive, RegistryView.Default).OpenSubKey(KeyName))
                {
                    string value = key?.GetValue(ValueName) as string;
                    if (value == null)
                        return DefaultValue;
                    value = value.Trim();
                    return value == "1" || string.Equals(value, "true", StringComparison.OrdinalIgnoreCase);
                }
            }
            catch (Exception)
            {
                return DefaultValue;
            }
        }

        public static RegistryKey OpenOrCreateRegistrySubKey(RegistryHive Hive, string KeyName, string SubKeyName, bool Writable, out string Exception)
        {
            try
            {
                Exception = string.Empty;
                using (RegistryKey key = RegistryKey.OpenBaseKey(Hive, RegistryView.Default).CreateSubKey(KeyName))
                {
                    return key.OpenSubKey(SubKeyName, Writable) ?? key.CreateSubKey(SubKeyName);
                }
            }
            catch (Exception ex)
            {
                Exception = "Klíč registru \"" + KeyName + "\\" + SubKeyName + "\" nelze otevřít:\r\n" + ex.Message;
                return null;
            }
        }

        /// <summary>
        /// False (after telling the user) while Fenix runs.
        /// </summary>
        public static bool FenixAppsRunningTest()
        {
            if (Process.GetProcessesByName("Fenix").Length == 0)
                return true;
            MessageBox.Show("Před instalací je nutné ukončit všechny spuštěné aplikace HELIOS Fenix!", MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            return false;
        }

        public static void StartFenixExe()
        {
            string exe = Path.Combine(InstallationTools.InstalledProductTargetPathFenix ?? string.Empty, "Fenix.exe");
            if (File.Exists(exe))
                Process.Start(exe);
        }

        /// <summary>
        /// Link of the shared-components package of a patch: the appSetting "BINPackageUrl" with {0}
        /// the version and {1} the patch number.
        /// </summary>
        public static string GetBINPackageLink(string ProductVersion, string PatchNumber)
        {
            return string.Format(System.Configuration.ConfigurationManager.AppSettings["BINPackageUrl"] ?? string.Empty, ProductVersion, PatchNumber);
        }

        public static bool existBINPackageOnFtp(string ProductVersion, string PatchNumber)
        {
            try
            {
                using (HttpWebResponse response = (HttpWebResponse)WebRequest.Create(GetBINPackageLink(ProductVersion, PatchNumber)).GetResponse())
                    return response.StatusCode == HttpStatusCode.OK;
            }
            catch (Exception)
            {
                return false;
            }
        }

        /// <summary>
        /// Opens the channel on which a child tool writes its console lines; its write handle goes on
        /// the child's command line.
        /// </summary>
        public static void CreateCmdProcess()
        {
            cmdOutput = new StringBuilder();
            cmdPipe = new AnonymousPipeServerStream(PipeDirection.In, HandleInheritability.Inheritable);
            AnonymousPipeServerStream pipe = cmdPipe;
            StringBuilder output = cmdOutput;
            new Thread(() =>
            {
                try
                {
                    using (StreamReader reader = new StreamReader(pipe, Encoding.Default))
                    {
                        char[] buffer = new char[1024];
                        int count;
                        while ((count = reader.Read(buffer, 0, buffer.Length)) > 0)
                            lock (output)
                                output.Append(buffer, 0, count);
                    }
                }
                catch (Exception) { }
            }) { IsBackground = true }.Start();
        }

        public static string GetCmdProcHWrite()
        {
            return cmdPipe.GetClientHandleAsString();
        }

        /// <summary>
        /// The text written by the child since the last call.
        /// </summary>
        public static string ReadFromCmdProcess()
        {
            Thread.Sleep(50);
            lock (cmdOutput)
            {
                string text = cmdOutput.ToString();
                cmdOutput.Clear();
                return text;
            }
        }

        public static void TerminateCmdProcess()
        {
            if (cmdPipe != null)
            {
                cmdPipe.DisposeLocalCopyOfClientHandle();
                cmdPipe = null;
            }
        }

        /// <summary>
        /// Waits Period milliseconds.
        /// </summary>
        public static Task AsyncPause(double Period)
        {
            return Task.Delay(TimeSpan.FromMilliseconds(Period));
        }

        /// <summary>
        /// Runs the tool and completes when it has exited, or at once (with an Error log) when it
        /// cannot be started.
        /// </summary>
        public Task RunProcessAsync(string ToolPath, string CmdLine)
        {
            return Task.Run(() =>
            {
                try
                {
                    using (Process process = Process.Start(new ProcessStartInfo(ToolPath, CmdLine) { UseShellExecute = false }))
                        process.WaitForExit();
                }
                catch (Exception ex)
                {
                    LoggingSupport.WriteLog("Proces \"" + ToolPath + "\" nelze spustit:\r\n" + ex.Message, LoggingSupport.LogMessageLevel.Error);
                }
            });
        }

        public static void DeleteFileIfExists(string FilePath)
        {
            if (File.Exists(FilePath))
            {
                File.SetAttributes(FilePath, FileAttributes.Normal);
                File.Delete(FilePath);
            }
        }

        /// <summary>
        /// Copies the file to FilePath.yyyyMMddHHmmss.bak; the copy's path, or empty when it failed.
        /// </summary>
        public static string createBackupFileCopy(string FilePath)
        {
            try
            {
                string backupFilePath = FilePath + "." + DateTime.Now.ToString("yyyyMMddHHmmss") + ".bak";
                File.Copy(FilePath, backupFilePath, true);
                return backupFilePath;
            }
            catch (Exception)
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// Name of the Program Files folder inside an administrative installation image.
        /// </summary>
        public static string GetProgramFilesAdminFolderName(string SourceInstallPath)
        {
            string[] names = { "Program Files (x86)", "Program Files", "ProgramFilesFolder" };
            return names.FirstOrDefault(name => Directory.Exists(Path.Combine(SourceInstallPath, name))) ?? names[1];
        }

        /// <summary>
        /// The chosen folder, or empty when the dialog was cancelled.
        /// </summary>
        public static string ShowFolderBrowserDialog(string InitialPath, bool ShowNewFolderButton, string Description)
        {
            using (FolderBrowserDialog dialog = new FolderBrowserDialog { SelectedPath = InitialPath, ShowNewFolderButton = ShowNewFolderButton, Description = Description })
            {
                return dialog.ShowDialog() == DialogResult.OK ? dialog.SelectedPath : string.Empty;
            }
        }
    }
}
