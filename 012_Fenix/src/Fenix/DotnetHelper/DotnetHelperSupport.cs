using System;
using System.IO;
using System.Linq;
using System.Net.Http;
using System.Threading.Tasks;

namespace Fenix.DotnetHelper
{
    /// <summary>
    /// The installer helper's log: written through the package service's log in its temp folder.
    /// </summary>
    static class LoggingSupport
    {
        public enum LogMessageLevel
        {
            Information,
            Error,
        }

        public static void WriteLog(string LogText, LogMessageLevel level)
        {
            Syvafen.Fenix.PackageService.LoggingSupport.WriteLog(LogText, level == LogMessageLevel.Error);
        }
    }

    /// <summary>
    /// Looks for an installed 8.0.x shared runtime in the dotnet folder of Program Files (x86 or 64-bit).
    /// </summary>
    static class DotNetRuntimeVersionDetector
    {
        public static bool IsInstalledWindowsDesktop80xx(bool x86)
        {
            return IsInstalled80xx("Microsoft.WindowsDesktop.App", x86);
        }

        public static bool IsInstalledAspDotnet80xx(bool x86)
        {
            return IsInstalled80xx("Microsoft.AspNetCore.App", x86);
        }

        private static bool IsInstalled80xx(string framework, bool x86)
        {
            string programFiles = Environment.GetFolderPath(x86 && Environment.Is64BitOperatingSystem
                ? Environment.SpecialFolder.ProgramFilesX86 : Environment.SpecialFolder.ProgramFiles);
            string folder = Path.Combine(programFiles, "dotnet", "shared", framework);
            return Directory.Exists(folder) && Directory.GetDirectories(folder, "8.0.*").Any();
        }
    }

    /// <summary>
    /// Downloads an installer into the package service's temp folder with HttpClient, showing
    /// frmDownloadPackage with a pseudo progress while it runs.
    /// </summary>
    class HttpClientFileDownloader
    {
        private readonly string labelText;

        public string LocalPackageFileName { get; private set; } = string.Empty;

        public HttpClientFileDownloader(string labelText)
        {
            this.labelText = labelText;
        }

        /// <summary>
        /// Returns an empty string on success, else the error text.
        /// </summary>
        public async Task<string> DownloadFileAsync(string url)
        {
            try
            {
                string target = Path.Combine(Syvafen.Fenix.PackageService.SystemSupport.GetTempDir(), url.Substring(url.LastIndexOf('/') + 1));
                using (HttpClient client = new HttpClient())
                using (HttpResponseMessage response = await client.GetAsync(url).ConfigureAwait(false))
                {
                    response.EnsureSuccessStatusCode();
                    using (FileStream file = File.Create(target))
                        await response.Content.CopyToAsync(file).ConfigureAwait(false);
                }
                this.LocalPackageFileName = target;
                return string.Empty;
            }
            catch (Exception ex)
            {
                this.LocalPackageFileName = string.Empty;
                return ex.GetBaseException().Message;
            }
        }

        public bool DownloadFileAsyncSimply(string url, int pseudoProgressInterval)
        {
            frmDownloadPackage form = new frmDownloadPackage();
            form.SetLabelText(this.labelText);
            form.StartPseudoProgress(pseudoProgressInterval);
            form.Show();
            form.SetWaitCursor();

            Task<string> download = this.DownloadFileAsync(url);
            while (!download.IsCompleted)
            {
                System.Windows.Forms.Application.DoEvents();
                System.Threading.Thread.Sleep(50);
            }

            form.StopPseudoProgress();
            form.SetDefaultCursor();
            form.Close();
            if (download.Result != string.Empty)
            {
                LoggingSupport.WriteLog("HttpClientFileDownloader ... ERROR: " + download.Result + Environment.NewLine + url, LoggingSupport.LogMessageLevel.Error);
                return false;
            }
            return true;
        }
    }
}
