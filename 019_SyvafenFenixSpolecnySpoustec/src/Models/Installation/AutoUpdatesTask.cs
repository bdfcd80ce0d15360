/*
 * Runs one update package through a launcher-side flow. PerformUpdates first shows a reminder, and
 * only the C batch type lets the user decline. It then builds a command line and launches an
 * update service executable from the installed product folder. For the B batch type the package is
 * downloaded first, and the local path is passed instead of PackageFileName. When
 * Globals.newSessionFormat is set, a session argument is appended to the command line and a static
 * flag, readable through UpdateServiceReconnect, is raised once the service starts. Failures are
 * reported through message boxes and LoggingSupport rather than exceptions.
 */
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Windows;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Installation
{
    public class AutoUpdatesTask
    {
        /// <summary>
        /// The member name is written into the -t: argument of the command line, so renaming a
        /// member changes what the update service receives.
        /// </summary>
        public enum batchTypeEnum
        {
            I,
            P,
            C,
            B
        }

        private string _packageFileName = string.Empty;
        public string PackageFileName { get => _packageFileName; set => _packageFileName = value; }

        private batchTypeEnum _batchType;
        public batchTypeEnum BatchType { get => _batchType; set => _batchType = value; }

        private string _productVersion = string.Empty;
        public string ProductVersion { get => _productVersion; set => _productVersion = value; }

        private string _patchNumber = string.Empty;
        public string PatchNumber { get => _patchNumber; set => _patchNumber = value; }

        /// <summary>
        /// Static, so it is shared by all instances; it is set to true only in PerformUpdates and
        /// is never cleared in this class.
        /// </summary>
        private static bool updateServiceReconnect = false;
        internal static bool UpdateServiceReconnect { get => updateServiceReconnect;  }

        public AutoUpdatesTask() { }
        public AutoUpdatesTask(string packageFileName, batchTypeEnum batchType, string productVersion, string patchNumber)
        {
            PackageFileName = packageFileName;
            BatchType = batchType;
            ProductVersion = productVersion;
            PatchNumber = patchNumber;
        }
        /// <summary>
        /// Parses batchTypeString case-insensitively after trimming, so " c " gives C; any other
        /// text leaves the default I, and a null string throws from Trim.
        /// </summary>
        public AutoUpdatesTask(string packageFileName, string batchTypeString, string productVersion, string patchNumber)
        {
            PackageFileName = packageFileName;
            batchTypeEnum batchType = batchTypeEnum.I;
            switch (batchTypeString.Trim().ToUpper())
            {
                case "I":
                    batchType = batchTypeEnum.I;
                    break;
                case "P":
                    batchType = batchTypeEnum.P;
                    break;
                case "C":
                    batchType = batchTypeEnum.C;
                    break;
                case "B":
                    batchType = batchTypeEnum.B;
                    break;
            }
            BatchType = batchType;
            ProductVersion = productVersion;
            PatchNumber = patchNumber;
        }

        /// <summary>
        /// Returns false only when the update service process was started; a declined confirmation
        /// or a failed launch both return true.
        /// </summary>
        public bool PerformUpdates()
        {
            if (ShowReminderAndGetConfirmationToUpdate())
            {
                if (StartUpdateService())
                {
                    if (Globals.newSessionFormat)
                    {
                        updateServiceReconnect = true;
                    }
                    return false;
                }
                return true;
            }
            return true;
        }

        /// <summary>
        /// Only the C branch asks Yes/No and can return false; B and every other type show an OK
        /// warning and always return true. The messages put a non-breaking space before the final
        /// punctuation.
        /// </summary>
        private bool ShowReminderAndGetConfirmationToUpdate()
        {
            StringBuilder sb = new StringBuilder();
            bool retVal = true;
            switch (_batchType)
            {
                case batchTypeEnum.C:
                    sb.AppendLine($"Na serveru je připravena instalace nové verze");
                    sb.AppendLine($"produktu Helios Fenix {ProductVersion}.{PatchNumber}.");
                    sb.AppendLine();
                    sb.AppendLine($"Pokud potvrdíte tuto zprávu, bude spouštěč nyní ukončen a následovat bude přeinstalace produktu na této stanici na výše uvedenou verzi{'\u00A0'}!");
                    sb.AppendLine();
                    sb.AppendLine($"Než potvrdíte tuto zprávu, ukončete prosím všechny ");
                    sb.AppendLine($"ostatní otevřené součásti produktu Helios Fenix{'\u00A0'}!");
                    sb.AppendLine();
                    sb.AppendLine($"Chcete pokračovat v instalaci zvoleného balíčku{'\u00A0'}?");
                    retVal = (MessageBox.Show(sb.ToString(), AutoUpdatesTools.MsgTitle, MessageBoxButton.YesNo, MessageBoxImage.Question) == MessageBoxResult.Yes);
                    break;                
                case batchTypeEnum.B:
                    sb.AppendLine($"Je připravena aktualizace společných komponent BIN {ProductVersion}.{PatchNumber}.");
                    sb.AppendLine();
                    sb.AppendLine($"Spouštěč bude nyní ukončen{'\u00A0'}!");
                    sb.AppendLine($"Následovat bude instalace připraveného balíčku.");
                    sb.AppendLine();
                    sb.AppendLine($"Než potvrdíte tuto zprávu, ukončete prosím všechny ");
                    sb.AppendLine($"ostatní otevřené součásti produktu Helios Fenix{'\u00A0'}!");
                    MessageBox.Show(sb.ToString(), AutoUpdatesTools.MsgTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                    retVal = true;
                    break;
                default:
                    sb.AppendLine($"Spouštěč bude nyní ukončen{'\u00A0'}!");
                    sb.AppendLine($"Následovat bude instalace zvoleného balíčku.");
                    sb.AppendLine();
                    sb.AppendLine($"Než potvrdíte tuto zprávu, ukončete prosím všechny ");
                    sb.AppendLine($"ostatní otevřené součásti produktu Helios Fenix{'\u00A0'}!");
                    MessageBox.Show(sb.ToString(), AutoUpdatesTools.MsgTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                    retVal = true;
                    break;
            }
            return retVal;
        }

        /// <summary>
        /// Returns true only when Process.Start reports a started process. An empty command line
        /// skips the launch and returns false, and exceptions are logged without a message box.
        /// </summary>
        private bool StartUpdateService()
        {
            bool retVal = false;
            // The executable path is fixed relative to Globals.InstalledProductTargetPathFenix.
            string updateServiceExe = Path.Combine(Globals.InstalledProductTargetPathFenix, @"BIN\NET\Syvafen.Fenix.UpdateService.exe");
            string cmdLine = getUpdateServiceCmdLine();
            if (cmdLine != string.Empty)
            {
                try
                {
                    Process updateServiceProcess = new Process
                    {
                        StartInfo = new ProcessStartInfo(updateServiceExe)
                        {
                            Arguments = cmdLine,
                            UseShellExecute = true,
                            WindowStyle = ProcessWindowStyle.Normal
                        }
                    };
                    // With UseShellExecute set, Start can return false without throwing, which is
                    // handled here with a message box and an error log entry.
                    if (updateServiceProcess.Start())
                    {
                        retVal = true;
                    }
                    else
                    {
                        string logText = $"Problém se spuštěním nástroje pro aktualizaci produktu Helios Fenix{'\u00A0'}!";
                        MessageBox.Show(logText, AutoUpdatesTools.MsgTitle, MessageBoxButton.OK, MessageBoxImage.Error);
                        logText = "AutoUpdateTask.StartUpdateService" + Environment.NewLine + logText;
                        LoggingSupport.WriteLog(logText, LoggingSupport.LogMessageLevel.Error);
                    }
                }
                catch (Exception ex)
                {
                    LoggingSupport.WriteLog("AutoUpdateTask.StartUpdateService" + Environment.NewLine + ex.Message, LoggingSupport.LogMessageLevel.Error);
                }
            }
            return retVal;
        }

        /// <summary>
        /// For PackageFileName "pkg.zip", type P, version "5" and patch "3", this builds
        /// -f:"pkg.zip" -t:P -v:5 -p:3. It returns an empty string when no package path is
        /// available, which StartUpdateService treats as do-not-launch.
        /// </summary>
        private string getUpdateServiceCmdLine()
        {
            var retVal = string.Empty;
            var packageToInstall = string.Empty;

            // For B, PackageFileName is handed to the package service and the downloaded local
            // path is used instead; a failed download shows a warning and leaves the result empty.
            if (BatchType == batchTypeEnum.B)
            {
                packageToInstall = DownloadBINPackage();
                if (packageToInstall == string.Empty)
                {
                    MessageBox.Show($"Instalační balíček se nepodařilo stáhnout{'\u00A0'}!", AutoUpdatesTools.MsgTitle, MessageBoxButton.OK, MessageBoxImage.Warning);
                }
            }
            else
            {
                packageToInstall = PackageFileName;
            }

            if (packageToInstall != string.Empty)
            {
                retVal = $"-f:\"{packageToInstall}\" -t:{BatchType} -v:{ProductVersion} -p:{PatchNumber}";
            }

            // The session argument is added only to a non-empty command line, so no session is
            // created when nothing will be launched.
            if (Globals.newSessionFormat && retVal != string.Empty)
            {
                retVal += " -c:\"" + getSessionArgToConnect() + "\"";
            }

            return retVal;
        }

        /// <summary>
        /// Creates a session through SspVaultClient from Globals.Instance.SessionData, the value 30
        /// and a fresh salt. It then joins a "¤" marker, the session id and the salt with '|'
        /// separators. The salt is a GUID in "N" format: 32 hex digits without hyphens.
        /// </summary>
        private string getSessionArgToConnect()
        {
            var saltArg = Guid.NewGuid().ToString("N");
            var sessionId = SspVaultClient.CreateSession(Globals.Instance.SessionData, 30, saltArg);
            return "¤|" + sessionId + "|" + saltArg;
        }

        /// <summary>
        /// Returns packageService.LocalPackageFileName after DownloadDirect completes; any
        /// exception is logged and yields an empty string.
        /// </summary>
        private string DownloadBINPackage()
        {
            string retVal = string.Empty;
            var packageService = new Syvafen.Fenix.PackageService.PackageService();
            try
            {
                packageService.DownloadDirect(PackageFileName);
                retVal = packageService.LocalPackageFileName;
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("AutoUpdateTask.DownloadBINPackage" + Environment.NewLine + ex.Message, LoggingSupport.LogMessageLevel.Error);
            }
            return retVal;
        }

    }
}
