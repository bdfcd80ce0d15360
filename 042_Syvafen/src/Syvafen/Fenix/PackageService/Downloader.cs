/*
 * Fetches one remote file into the Fenix temp directory, under the URL's last path segment.
 * Download blocks until the file is written. DownloadAsync starts a WebClient transfer whose
 * progress and completion callbacks update ProgressPercentage, TotalBytesToReceive and
 * DownloadCompleted, then raise DownloadStateChanged. The local file name is fixed when the object
 * is constructed. Both download methods catch every exception and return false with a Czech
 * message that names a file or a package, depending on commonFileDownLoad.
 */
using Fenix.DotnetHelper;
using System.Net;
using System;
using System.ComponentModel;

namespace Syvafen.Fenix.PackageService
{
    public class Downloader
    {
        /// <summary>
        /// Kept only while an asynchronous transfer runs; the completion handler sets it back to
        /// null.
        /// </summary>
        private WebClient asyncWebClient;

        public string LocalPackageFileName { get; private set; }
        public string RemotePackageURLaddress { get; private set; }

        public event AsyncDownloadProgressHandler DownloadStateChanged;
        public int ProgressPercentage { get; private set; }
        public bool DownloadCompleted { get; private set; }
        public long TotalBytesToReceive { get; private set; }

        /// <summary>
        /// Changes only the wording of error messages, never how the download is done.
        /// </summary>
        private bool commonFileDownLoad;

        public Downloader(string urlAddress)
        {
            SetDefaultState(urlAddress, false);
        }

        public Downloader(string urlAddress, bool commonFileDownLoad)
        {
            SetDefaultState(urlAddress, commonFileDownLoad);
        }

        private void SetDefaultState(string urlAddress, bool commonFileDownLoad)
        {
            this.commonFileDownLoad = commonFileDownLoad;
            this.RemotePackageURLaddress = urlAddress;
            setLocalFilePath();
            this.ProgressPercentage = 0;
            this.DownloadCompleted = false;                       
            
        }

        /// <summary>
        /// Returns true only after the file has been written completely.
        /// </summary>
        public bool Download(out string ErrMsg)
        {
            try
            {
                WebClient webClient = new WebClient();
                webClient.DownloadFile(this.RemotePackageURLaddress, this.LocalPackageFileName);
                ErrMsg = String.Empty;
                return true;
            }
            catch (Exception e)
            {
                ErrMsg = "Při pokusu o stažení " +  (commonFileDownLoad ? "souboru" : "balíčku") + " došlo k chybě:\r\n\r\n" + e.Message;
                return false;
            }
        }

        /// <summary>
        /// A true result means the transfer has started, not finished; the outcome arrives later
        /// through DownloadStateChanged.
        /// </summary>
        public bool DownloadAsync(out string ErrMsg) 
        {
            try
            {
                asyncWebClient = new WebClient();
                asyncWebClient.DownloadProgressChanged += new DownloadProgressChangedEventHandler(DownloadProgressChanged);
                asyncWebClient.DownloadFileCompleted += new AsyncCompletedEventHandler(DownloadFileCompleted);

                // Resetting these lets a reused instance report a fresh transfer rather than the
                // previous completion.
                this.ProgressPercentage = 0;
                this.DownloadCompleted = false;

                // An invalid address throws here and is reported through ErrMsg, like any other
                // failure.
                Uri webUri = new Uri(RemotePackageURLaddress);
                asyncWebClient.DownloadFileAsync(webUri, LocalPackageFileName);
                ErrMsg = String.Empty;
                return true;
            }
            catch (Exception e)
            {
                ErrMsg = "Při pokusu o stažení " +  (commonFileDownLoad ? "souboru" : "balíčku") + " došlo k chybě:\r\n\r\n" + e.Message;
                return false;
            }
        }

        /// <summary>
        /// Each WebClient progress callback is forwarded to listeners as it arrives.
        /// </summary>
        private void DownloadProgressChanged(object sender, DownloadProgressChangedEventArgs e)
        {
            ProgressPercentage = e.ProgressPercentage;            
            TotalBytesToReceive = e.TotalBytesToReceive;
            NotifyDownloadState();
        }

        private void DownloadFileCompleted(object sender, AsyncCompletedEventArgs e)
        {
            if (e.Error != null || e.Cancelled)
            {
                // The listeners end their wait on completion; no file name tells them that
                // nothing was downloaded.
                this.LocalPackageFileName = String.Empty;
                this.DownloadCompleted = true;
                NotifyDownloadState();
                asyncWebClient = null;
                return;
            }
            //NEZOBRAZUJU HNED stav 100 pro potřeby vyhodnocení pokroku instalace
            //DokoncitInstalaci musi zavolat az potřebuji hasnout 100% pro doběnhutí procesu instalace
            this.ProgressPercentage = 99;
            // Listeners first see 99 with DownloadCompleted still false, then 100 together with
            // true.
            NotifyDownloadState();
            this.ProgressPercentage = 100;
            this.DownloadCompleted = true;
            NotifyDownloadState();
            asyncWebClient = null;
        }

        protected void NotifyDownloadState()
        {
		    // With no subscribers, nothing is raised.
		    if ( DownloadStateChanged != null ) {
                DownloadStateChanged(ProgressPercentage, DownloadCompleted, TotalBytesToReceive);
		    }
        }
            
        /// <summary>
        /// For a URL such as host/pkg/a.zip, the last '/' precedes "a.zip", so the local name
        /// becomes the temp directory followed by \a.zip. A slash at index 0 yields an empty name.
        /// </summary>
        private void setLocalFilePath()
        {
            int stringStart = RemotePackageURLaddress.LastIndexOf("/");            
            if (stringStart == 0)
            { 
                LocalPackageFileName = String.Empty;
                return;
            }

            string temppath = SystemSupport.GetTempDir();
            LocalPackageFileName = temppath + @"\" + RemotePackageURLaddress.Substring(stringStart+1);
        }
    }
}
