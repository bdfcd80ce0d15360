// Host example for 042_Syvafen: what the launcher does with the package service.
//   PackageHost list <licenceId> <version> <patch>   CheckUpPackages, then the package list dialog; prints the chosen download
//   PackageHost download <url>                      DownloadDirect (download dialog only)
using System;
using System.Windows.Forms;
using Syvafen.Fenix.PackageService;

namespace PackageHost
{
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            PackageService service = new PackageService();
            switch (args.Length > 0 ? args[0] : string.Empty)
            {
                case "list":
                    service.LicenceId = args[1];
                    service.ActProductVersion = args[2];
                    service.ActPatchNumber = args[3];
                    Console.WriteLine("Packages offered: " + service.CheckUpPackages(false));
                    service.ShowInstallPackageList(false);
                    break;
                case "download":
                    service.DownloadDirect(args[1]);
                    break;
                default:
                    Console.WriteLine("PackageHost list <licenceId> <version> <patch> | download <url>");
                    return 1;
            }
            Console.WriteLine("Downloaded: " + service.LocalPackageFileName + " " + service.SelectedBatchType + " " + service.SelectedProductVersion + " " + service.SelectedPatchNumber);
            return 0;
        }
    }
}
