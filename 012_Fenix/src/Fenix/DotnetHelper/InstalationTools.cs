/*
 * Ensures the .NET 8 desktop runtimes and the x86 ASP.NET Core 8 runtime are present, downloading
 * and installing each one that detection reports missing. For each missing runtime, a download
 * method stores the installer's local path in the shared static LocalPackageFileName.
 * ensureDotnet8RuntimeInstall then runs that file through ShellExecute in passive mode, polls
 * detection until the runtime appears, and deletes the file. The desktop packages download behind
 * a modal progress dialog fed by download events, while the ASP.NET package uses a blocking HTTP
 * downloader. The steps run one after another because they all share that one path field.
 */
using System;

namespace Fenix.DotnetHelper
{
    /// <summary>
    /// Raised by the downloader. Here progressPercentage drives the progress bar, and
    /// downloadCompleted makes the handler hide the dialog and capture the file path.
    /// </summary>
    public delegate void AsyncDownloadProgressHandler(int progressPercentage, bool downloadCompleted, long totalBytesToReceive);

    class InstalationTools
    {
        /// <summary>
        /// Kept static so the progress handler can read this downloader's LocalPackageFileName once
        /// the download completes.
        /// </summary>
        static Syvafen.Fenix.PackageService.Downloader dwnTargetPackage;

        private const string DownloadLabelTextNet8x86 = "Stahování .NET 8.0 Desktop Runtime (x86)";
        private const string DownloadLabelTextNet8x64 = "Stahování .NET 8.0 Desktop Runtime (x64)";
        private const string DownloadLabelTextAspNet8 = "Stahování ASP.NET Core 8.0 Runtime";

        private const string installPackage64Net8 = "https://builds.dotnet.microsoft.com/dotnet/WindowsDesktop/8.0.22/windowsdesktop-runtime-8.0.22-win-x64.exe";
        private const string installPackage32Net8 = "https://builds.dotnet.microsoft.com/dotnet/WindowsDesktop/8.0.22/windowsdesktop-runtime-8.0.22-win-x86.exe";

        private const string installPackage32AspNet8 = "https://builds.dotnet.microsoft.com/dotnet/aspnetcore/Runtime/8.0.22/aspnetcore-runtime-8.0.22-win-x86.exe";

        /// <summary>
        /// Dialog for the running desktop download; the completion handler hides it and sets this
        /// field to null.
        /// </summary>
        private static frmDownloadPackage downloadPackageProgressForm;



        [System.Runtime.InteropServices.DllImport("Shell32.dll")]
        private static extern int ShellExecuteA(IntPtr hwnd, string lpOperation, string lpFile, string lpParameters, string lpDirecotry, int nShowCmd);

        /// <summary>
        /// Opens filename through the Windows shell with no owner window; windowOption 1 shows the
        /// window normally. The native call returns a value above 32 on success, and an exception
        /// is mapped to 0 so callers treat it as a failure.
        /// </summary>
        public static int ShellExecute(string filename, string parameters = "", string workingFolder = "", string verb = "open", int windowOption = 1)
        {
            IntPtr hwnd = IntPtr.Zero;

            try
            {
                return ShellExecuteA(hwnd, verb, filename, parameters, workingFolder, windowOption);
            }
            catch (Exception)
            {
                return 0;
            }
        }

        /// <summary>
        /// Path of the most recently downloaded installer, shared by the download, install and
        /// delete steps; it is set to empty when a download fails.
        /// </summary>
        public static string LocalPackageFileName { get; private set; }

        public static void ensureDotnet8RuntimesInstall()
        {
            // The x64 desktop runtime is checked only on a 64-bit OS; the two x86 runtimes below
            // are checked on every system.
            if (Environment.Is64BitOperatingSystem)
            {
                bool ItemIsInstalled = DotNetRuntimeVersionDetector.IsInstalledWindowsDesktop80xx( false);
                if (!ItemIsInstalled)
                {
                    bool packageIsDownloaded = DownloadInstallPackage64Net8();
                    if (packageIsDownloaded)
                    {
                        ensureDotnet8RuntimeInstall(dotnetInstallPackageTypeEnum.x64Desktop);
                    }
                }
            }
 
            {
                // true selects the x86 check, matching the false used for x64 above and in
                // InstallDotnetRuntime.
                bool ItemIsInstalled = DotNetRuntimeVersionDetector.IsInstalledWindowsDesktop80xx(true);
                if (!ItemIsInstalled)
                {
                    bool packageIsDownloaded = DownloadInstallPackage32Net8();
                    if (packageIsDownloaded)
                    {
                        ensureDotnet8RuntimeInstall(dotnetInstallPackageTypeEnum.x86Desktop);
                    }
                }
            }
            {
                bool ItemIsInstalled = DotNetRuntimeVersionDetector.IsInstalledAspDotnet80xx(true);
                if (!ItemIsInstalled)
                {
                    bool packageIsDownloaded = DownloadInstallPackage32AspNet8();
                    if (packageIsDownloaded)
                    {
                        ensureDotnet8RuntimeInstall(dotnetInstallPackageTypeEnum.x86Asp);
                    }
                }
            }
        }

        public enum dotnetInstallPackageTypeEnum
        {
            x64Desktop,
            x86Desktop,
            x86Asp,
        }

        private enum dotnetInstallUiModeEnum
        {
            full,
            passive,
            quiet
        }


        /// <summary>
        /// Installs the package at LocalPackageFileName in passive mode, then removes the file.
        /// Deletion is retried up to 15 times, 2 seconds apart (about 28 seconds at most), because
        /// File.Delete throws while the file is still in use. If every attempt fails, the file is
        /// left in place.
        /// </summary>
        public static void ensureDotnet8RuntimeInstall(dotnetInstallPackageTypeEnum dotnetInstallPackageType)
        {
            // The wait cursor covers the blocking install and the delete loop, both of which run
            // on the calling UI thread.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;

            bool installSuccess = InstallDotnetRuntime(dotnetInstallUiModeEnum.passive, dotnetInstallPackageType);

            try
            {
                for (int i = 1; i <= 15; i++)
                {
                    if (tryDeleteLocalPackageFile())
                        break;

                    System.Threading.Thread.Sleep(2000);
                }
            }
            catch (Exception ex)
            {
                LoggingSupport.WriteLog("InstalationTools.ensureDotnet8RuntimeInstall ... ERROR: " + ex.Message, LoggingSupport.LogMessageLevel.Error);
            }

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
        }

        /// <summary>
        /// Returns false instead of throwing, so the caller's loop can simply retry.
        /// </summary>
        private static bool tryDeleteLocalPackageFile()
        {
            try
            {
                System.IO.File.Delete(LocalPackageFileName);
                return true;
            }
            catch
            {
                return false;
            }
        }

        /// <summary>
        /// Launches the installer and waits for the runtime to be detected. It returns true after
        /// any launch result above 32, either once detection succeeds or when the wait runs out; a
        /// failed launch or an exception leaves it false.
        /// </summary>
        private static bool InstallDotnetRuntime(dotnetInstallUiModeEnum dotnetInstallUiMode, dotnetInstallPackageTypeEnum dotnetInstallPackageType)
        {
            bool success = false;
            try
            {
                string modeText = string.Empty;
                // full passes no argument, so the installer starts without a switch; passive and
                // quiet pass their switch as the only parameter.
                switch (dotnetInstallUiMode)
                {
                    case dotnetInstallUiModeEnum.full:
                        modeText = string.Empty;
                        break;
                    case dotnetInstallUiModeEnum.passive:
                        modeText = "/passive";
                        break;
                    case dotnetInstallUiModeEnum.quiet:
                        modeText = "/quiet";
                        break;
                }

                System.Threading.Thread.Sleep(2000);
                int retval = InstalationTools.ShellExecute(LocalPackageFileName, modeText);
                // ShellExecute reports success with a value greater than 32
                if (retval > 32)
                {
                    // Polls up to 30 times, sleeping 1 s before and 1 s after each check. The wait
                    // therefore ends after about 60 seconds, or as soon as the selected runtime is
                    // detected.
                    for (int i = 0; i < 30; i++)
                    {
                        System.Threading.Thread.Sleep(1000);

                        bool runtimeInstalled = false;

                        switch (dotnetInstallPackageType)
                        {
                            case dotnetInstallPackageTypeEnum.x64Desktop:
                                runtimeInstalled = DotNetRuntimeVersionDetector.IsInstalledWindowsDesktop80xx(false);
                                break;
                            case dotnetInstallPackageTypeEnum.x86Desktop:
                                runtimeInstalled = DotNetRuntimeVersionDetector.IsInstalledWindowsDesktop80xx(true);
                                break;
                            case dotnetInstallPackageTypeEnum.x86Asp:
                                runtimeInstalled = DotNetRuntimeVersionDetector.IsInstalledAspDotnet80xx(true);
                                break;
                        }

                        if (runtimeInstalled)
                        {
                            break;
                        }

                        System.Threading.Thread.Sleep(1000);
                    }


                    success = true;
                }
                else
                {
                    success = false;
                }
            }
            catch (Exception ex)
            {
                // The log entry includes the package path; success stays false, so the caller
                // proceeds straight to deleting the file.
                LoggingSupport.WriteLog("InstalationTools.InstallDotnetRuntime ... ERROR: " + ex.Message + Environment.NewLine + LocalPackageFileName, LoggingSupport.LogMessageLevel.Error);
            }
            return success;
        }

        /// <summary>
        /// Each download method reports success by checking that a failed download did not clear
        /// LocalPackageFileName to empty.
        /// </summary>
        public static bool DownloadInstallPackage64Net8()
        {
            DownloadInstallPackage(installPackage64Net8, DownloadLabelTextNet8x64);
            return LocalPackageFileName != string.Empty;
        }

        public static bool DownloadInstallPackage32Net8()
        {
            DownloadInstallPackage(installPackage32Net8, DownloadLabelTextNet8x86);
            return LocalPackageFileName != string.Empty;
        }
        public static bool DownloadInstallPackage32AspNet8()
        {
            // The ASP.NET package goes through the HTTP downloader, with 150 passed as its
            // pseudo-progress interval.
            DownloadInstallPackage3(installPackage32AspNet8, DownloadLabelTextAspNet8, 150);
            return LocalPackageFileName != string.Empty;
        }

        /// <summary>
        /// Starts an asynchronous download and shows the progress dialog modally, blocking until
        /// the completion handler hides it. The completion handler sets LocalPackageFileName, not
        /// this method; if the download cannot start, the error is shown and the path is cleared.
        /// </summary>
        private static void DownloadInstallPackage(string link, string downloadLabelText)
        {
            dwnTargetPackage = new Syvafen.Fenix.PackageService.Downloader(link);
            downloadPackageProgressForm = new frmDownloadPackage();
            downloadPackageProgressForm.SetLabelText(downloadLabelText);
            downloadPackageProgressForm.SetWaitCursor();

            string downloadError = string.Empty;

            // The handler is attached before DownloadAsync starts, so no early progress or
            // completion event is missed.
            dwnTargetPackage.DownloadStateChanged += new AsyncDownloadProgressHandler(set_pgbDownload_Value_WithinDownload);
            bool isSuccessfull = dwnTargetPackage.DownloadAsync(out downloadError);
            if (isSuccessfull)
                downloadPackageProgressForm.ShowDialog();

            if (!isSuccessfull)
            {
                downloadPackageProgressForm.Hide();
                System.Windows.Forms.MessageBox.Show(downloadError, "Chyba při pokusu o stažení balíčku.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                LocalPackageFileName = string.Empty;
                return;
            }

        }

        private static void DownloadInstallPackage2(string link, string downloadLabelText)
        {
            downloadPackageProgressForm = new frmDownloadPackage();

            downloadPackageProgressForm.SetLabelText(downloadLabelText);
            downloadPackageProgressForm.Show();
            downloadPackageProgressForm.SetWaitCursor();

            HttpClientFileDownloader HttpClientFileDownloaderObj = new HttpClientFileDownloader(downloadLabelText);
            string downloadError = HttpClientFileDownloaderObj.DownloadFileAsync(link).Result;
            downloadPackageProgressForm.Hide();

            if (downloadError != string.Empty)
            {
                System.Windows.Forms.MessageBox.Show(downloadError, "Chyba při pokusu o stažení balíčku.", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                LocalPackageFileName = string.Empty;
            }
            return;
        }
        /// <summary>
        /// Blocks until the HTTP download finishes, then copies the downloader's file path on
        /// success or clears the shared path otherwise.
        /// </summary>
        private static void DownloadInstallPackage3(string link, string downloadLabelText, int PseudoProgressInterval)
        {
            HttpClientFileDownloader HttpClientFileDownloaderObj = new HttpClientFileDownloader(downloadLabelText);

            bool downloadSuccess = HttpClientFileDownloaderObj.DownloadFileAsyncSimply(link, PseudoProgressInterval);

            if (!downloadSuccess)
            {
                LocalPackageFileName = string.Empty;
            }
            else
            {
                InstalationTools.LocalPackageFileName = HttpClientFileDownloaderObj.LocalPackageFileName;
            }

            return;
        }

        /// <summary>
        /// Handles progress events for the desktop downloads. Progress is multiplied by 5, so 20
        /// percent sets the bar value to 100. For packages under 1,000,000 bytes, it forces a
        /// repaint and pauses 50 ms per event.
        /// </summary>
        private static void set_pgbDownload_Value_WithinDownload(int progressPercentage, bool downloadCompleted, long totalBytesToReceive)
        {
            downloadPackageProgressForm.ProgressBarValue = progressPercentage * 5;
            if(totalBytesToReceive < 1000000)
            {
                downloadPackageProgressForm.RefreshProgresBar();
                System.Threading.Thread.Sleep(50);
            }

            // On completion, hiding the dialog ends the ShowDialog call in DownloadInstallPackage,
            // and the file path is copied before that method checks it.
            if (downloadCompleted)
            {
                downloadPackageProgressForm.PaintFullProgressBarState();
                downloadPackageProgressForm.Hide();
                LocalPackageFileName = dwnTargetPackage.LocalPackageFileName;
                downloadPackageProgressForm = null; 
            }
        }


    }


}
