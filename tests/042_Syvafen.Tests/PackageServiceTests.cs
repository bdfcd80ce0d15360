using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Threading;
using Xunit;

namespace Syvafen.Fenix.PackageService.Tests
{
    /// <summary>
    /// Runs the store stand-in stubs/042_Syvafen/public_store.py on the port of App.config, over a fresh data folder.
    /// </summary>
    public sealed class StoreServer : IDisposable
    {
        public const int Port = 18042;
        public string DataFolder { get; } = Path.Combine(Path.GetTempPath(), "store042_" + Guid.NewGuid().ToString("N"));
        private readonly Process process;

        public StoreServer()
        {
            Directory.CreateDirectory(Path.Combine(DataFolder, "packages"));
            string dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(dir, "stubs")))
                dir = Path.GetDirectoryName(dir);
            process = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(dir, "stubs", "042_Syvafen", "public_store.py") + "\" \"" + DataFolder + "\" " + Port) { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", Port)) return; }
                catch (SocketException) { Thread.Sleep(100); }
            }
        }

        public void Dispose()
        {
            process.Kill();
            process.WaitForExit();
        }
    }

    public class PackageServiceTests : IClassFixture<StoreServer>
    {
        private readonly StoreServer store;

        public PackageServiceTests(StoreServer store)
        {
            this.store = store;
        }

        private static SourcePackageRecord Record(string batchType, string version, string patch, int day)
        {
            return new SourcePackageRecord { BatchType = batchType, ProductVersion = version, PatchNumber = patch, Link = "http://localhost/" + version + patch, Released = new DateTime(2020, 1, day) };
        }

        [Fact]
        public void Binder_OffersNewerPatchesOfInstalledVersionAndTheNextVersion()
        {
            PackageRecordsBinder binder = new PackageRecordsBinder("8.71", "55");
            binder.AddNewItem(Record("P", "8.71", "058", 4));
            binder.AddNewItem(Record("P", "8.71", "050", 1));
            binder.AddNewItem(Record("P", "8.71", "056", 3));
            binder.AddNewItem(Record("P", "8.70", "070", 2));
            binder.AddNewItem(Record("P", "8.81", "001", 5));
            binder.AddNewItem(Record("I", "8.91", "001", 8));
            binder.AddNewItem(Record("I", "8.81", "001", 7));
            binder.AddNewItem(Record("I", "8.71", "001", 6));

            Assert.Equal(new[] { "P 8.71.058", "P 8.71.056", "I 8.81.001" },
                binder.GetPackageList().Select(r => r.BatchType + " " + r.ProductVersion + "." + r.PatchNumber));
            Assert.Equal(new[] { "I 8.71.001", "P 8.71.050", "P 8.71.056", "P 8.71.058", "I 8.81.001" },
                binder.GetPackageList(false).Select(r => r.BatchType + " " + r.ProductVersion + "." + r.PatchNumber));
        }

        [Fact]
        public void CheckUpPackages_CountsOfferedPackagesOfLicence()
        {
            File.WriteAllText(Path.Combine(store.DataFolder, "packages", "012345.xml"),
                "<TestPackages>" +
                "<TestPackage ProductVersion=\"8.71\" PatchNumber=\"060\" Description=\"Legislativní patch\" Link=\"http://localhost/p.exe\" BatchType=\"P\" Released=\"2020-03-02T16:19:12\" />" +
                "<TestPackage ProductVersion=\"8.71\" PatchNumber=\"040\" Description=\"Starší patch\" Link=\"http://localhost/o.exe\" BatchType=\"P\" Released=\"2020-01-02T16:19:12\" />" +
                "<TestPackage ProductVersion=\"8.81\" PatchNumber=\"001\" Description=\"Nová verze\" Link=\"http://localhost/i.zip\" BatchType=\"I\" Released=\"2020-04-30T14:06:07\" />" +
                "</TestPackages>");

            PackageService service = new PackageService { ActProductVersion = "8.71", ActPatchNumber = "055", LicenceId = "012345" };
            Assert.Equal(1, service.CheckUpPackages(false));
            Assert.Equal(0, new PackageService { ActProductVersion = "8.71", ActPatchNumber = "055", LicenceId = "999999" }.CheckUpPackages(false));
        }

        [Fact]
        public void DownloadDirect_DownloaderDialogFetchesPackage()
        {
            File.WriteAllBytes(Path.Combine(store.DataFolder, "Package871060.exe"), new byte[50000]);

            PackageService service = new PackageService();
            service.DownloadDirect("http://localhost:" + StoreServer.Port + "/Package871060.exe");

            Assert.EndsWith("Package871060.exe", service.LocalPackageFileName);
            Assert.Equal(50000, new FileInfo(service.LocalPackageFileName).Length);
        }

        [Fact]
        public void DownloadDirect_FailedDownloadGivesNoPackage()
        {
            PackageService service = new PackageService();
            service.DownloadDirect("http://localhost:" + StoreServer.Port + "/Missing871061.exe");

            Assert.Equal(string.Empty, service.LocalPackageFileName);
        }
    }
}
