using System;

namespace Syvafen.Fenix.PackageService
{
    /// <summary>
    /// Finds the install packages and patches that the store offers for a licence, lets the user pick
    /// one in frmSourceList and downloads it, or downloads a given link directly.
    /// </summary>
    public class PackageService
    {
        public enum DownloadFileResultEnum
        {
            Download,
            NotExist,
            Error,
        }

        private PackageRecordsBinder recordsBinder;

        public string ActProductVersion { get; set; }
        public string ActPatchNumber { get; set; }
        public string LicenceId { get; set; }
        public bool ServerSourceAdminClient { get; set; }
        public string RootFenixInstallPath { get; set; }
        public bool InstallIsDisabled { get; set; }

        public string LocalPackageFileName { get; private set; } = string.Empty;
        public string SelectedBatchType { get; private set; } = string.Empty;
        public string SelectedProductVersion { get; private set; } = string.Empty;
        public string SelectedPatchNumber { get; private set; } = string.Empty;

        /// <summary>
        /// Reads the package list of the licence from the store and returns how many packages are
        /// offered for the installed version.
        /// </summary>
        public int CheckUpPackages(bool isTestMode)
        {
            this.recordsBinder = new PackageRecordsBinder(this.ActProductVersion, this.ActPatchNumber);
            if (!new PublicStore(this.LicenceId).GetInstallPackageList(isTestMode, out TestPackage[] packages, out string resultMessage))
            {
                LoggingSupport.WriteLog("Seznam instalačních balíčků se nepodařilo načíst:\r\n" + resultMessage, true);
                return 0;
            }

            foreach (TestPackage package in packages)
            {
                this.recordsBinder.AddNewItem(new SourcePackageRecord
                {
                    BatchType = package.BatchType.ToString(),
                    ProductVersion = package.ProductVersion,
                    PatchNumber = package.PatchNumber,
                    Description = package.Description,
                    Link = package.Link,
                    Released = package.Released,
                });
            }
            return this.recordsBinder.GetPackageList().Count;
        }

        public void ShowInstallPackageList(bool isTestMode)
        {
            if (this.recordsBinder == null)
                this.CheckUpPackages(isTestMode);

            using (frmSourceList frm = new frmSourceList())
            {
                frm.RecordsBinder = this.recordsBinder;
                frm.installIsDisabled = this.InstallIsDisabled;
                frm.ListIsEmpty = this.recordsBinder.GetPackageList().Count == 0;
                frm.ShowDialog();
                this.TakeOverResult(frm);
            }
        }

        /// <summary>
        /// Downloads the link with the progress window, without the package list.
        /// </summary>
        public void DownloadDirect(string link)
        {
            this.DownloadWithProgress(link, false);
        }

        /// <summary>
        /// Downloads a shared file into the temp folder; LocalPackageFileName then holds its path.
        /// </summary>
        public DownloadFileResultEnum DownloadCommonFile(string link, out string resultMessage, bool showProgress)
        {
            this.LocalPackageFileName = string.Empty;
            if (!SystemSupport.existCommonFileOnFtp(link))
            {
                resultMessage = "Soubor ke stažení nebyl nalezen:\r\n" + link;
                return DownloadFileResultEnum.NotExist;
            }

            if (showProgress)
            {
                this.DownloadWithProgress(link, true);
                resultMessage = this.LocalPackageFileName == string.Empty ? "Soubor se nepodařilo stáhnout:\r\n" + link : string.Empty;
                return this.LocalPackageFileName == string.Empty ? DownloadFileResultEnum.Error : DownloadFileResultEnum.Download;
            }

            Downloader downloader = new Downloader(link, true);
            if (!downloader.Download(out resultMessage))
                return DownloadFileResultEnum.Error;

            this.LocalPackageFileName = downloader.LocalPackageFileName;
            return DownloadFileResultEnum.Download;
        }

        private void DownloadWithProgress(string link, bool commonFileDownLoad)
        {
            using (frmSourceList frm = new frmSourceList())
            {
                frm.DownloaderMode = true;
                frm.CommonFileDownLoad = commonFileDownLoad;
                frm.LinkToDownloadDirect = link;
                frm.ShowDialog();
                this.TakeOverResult(frm);
            }
        }

        private void TakeOverResult(frmSourceList frm)
        {
            this.LocalPackageFileName = frm.LocalPackageFileName ?? string.Empty;
            this.SelectedBatchType = frm.SelectedBatchType ?? string.Empty;
            this.SelectedProductVersion = frm.SelectedProductVersion ?? string.Empty;
            this.SelectedPatchNumber = frm.SelectedPatchNumber ?? string.Empty;
        }
    }
}
