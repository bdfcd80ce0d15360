using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using Syvafen.Fenix.Updater.Definitions.Fenix;
using Syvafen.Fenix.Updater.Definitions.Updater;
using Xunit;

namespace Syvafen.Fenix.Updater.Definitions.Tests
{
    /// <summary>
    /// A Fenix "installed" in a temp folder (the registry's install path) and the update server stand-in
    /// stubs/042_Syvafen/public_store.py serving update lists on the port of App.config.
    /// </summary>
    public sealed class InstalledFenix : IDisposable
    {
        public string DataFolder { get; } = Path.Combine(Path.GetTempPath(), "upd050_" + Guid.NewGuid().ToString("N"));
        public string InstallFolder { get; }
        private readonly Process server;

        public InstalledFenix()
        {
            InstallFolder = Directory.CreateDirectory(Path.Combine(DataFolder, "install")).FullName;
            File.Copy(typeof(Runner).Assembly.Location, Path.Combine(InstallFolder, "Fenix.exe"));
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\VELTETRA\Fenix\INSTALACE"))
            {
                key.SetValue("PouzitCestyZRegistru", "1");
                key.SetValue("Path", InstallFolder);
            }

            string dir = AppDomain.CurrentDomain.BaseDirectory;
            while (!Directory.Exists(Path.Combine(dir, "stubs")))
                dir = Path.GetDirectoryName(dir);
            server = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(dir, "stubs", "042_Syvafen", "public_store.py") + "\" \"" + DataFolder + "\" 18050") { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { using (new TcpClient("127.0.0.1", 18050)) return; }
                catch (SocketException) { Thread.Sleep(100); }
            }
        }

        public void Dispose()
        {
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\VELTETRA\Fenix\INSTALACE"))
                key.SetValue("PouzitCestyZRegistru", "0");
            server.Kill();
            server.WaitForExit();
        }
    }

    public class UpdaterDefinitionsTests : IClassFixture<InstalledFenix>
    {
        private readonly InstalledFenix fenix;

        public UpdaterDefinitionsTests(InstalledFenix fenix)
        {
            this.fenix = fenix;
        }

        [Fact]
        public void Report_ListsFeaturesOfInstallationWithTheirVersions()
        {
            string report = new FenixComFacade().CreateReport();

            Version version = typeof(Runner).Assembly.GetName().Version;
            Assert.Contains("Fenix;;" + version + ";" + Path.Combine(fenix.InstallFolder, "Fenix.exe"), report);
            Assert.Contains(Path.Combine(fenix.InstallFolder, "Ekf", "BAN", "BAN.exe"), report);
        }

        [Fact]
        public void FindUpdates_NewerUpdaterFeatureFromUpdateListAndFenixStaysBehindLicenceKey()
        {
            new UpdaterConfiguration { IntervalStart = 7 }.Save();
            Version current = new FileVersion().GetMajorMinorParts(Application.ExecutablePath);
            string folder = Directory.CreateDirectory(Path.Combine(fenix.DataFolder, "updater", string.Format("verze{0}{1:D2}", current.Major, current.Minor), "updates")).FullName;
            File.WriteAllText(Path.Combine(folder, "updater.xml"),
                "<product version=\"" + current.Major + "." + current.Minor + "\" keyName=\"Updater\">" +
                "<feature description=\"\" keyName=\"App\"><version major=\"" + current.Major + "\" minor=\"" + current.Minor + "\" build=\"99\" revision=\"0\" /></feature>" +
                "</product>");

            Runner runner = new Runner();
            runner.FindUpdates();

            Assert.True(runner.IsUpdateAvailable);
            Assert.NotNull(runner.Products[0].Detector.LastSearchWasAt);
            string text = Assert.Single(runner.CollectUpdates()).Value;
            Assert.Contains("[App] je připravena verze (" + current.Major + "." + current.Minor + ".99.0)", text);
            Assert.False(new FenixProductDetector().CanDetect());
            Assert.Equal("Produkt není nainstalován.", new FenixProductDetector().CannotDetectReason());
            FenixProductDetector fenixDetector = new FenixProductDetector();
            fenixDetector.StartSearchUpdates();
            Assert.NotNull(fenixDetector.LastSearchWasAt);
            FenixConfiguration stored = new FenixConfiguration();
            stored.Read();
            Assert.EndsWith(string.Format("verze{0}{1:D2}/updates", stored.Version.Major, stored.Version.Minor), new FenixProduct().BuildUpdatesUrl());
        }

        [Fact]
        public void LogFile_ReadWithCrLfAndMissingOneRefused()
        {
            string log = Path.Combine(fenix.DataFolder, "update.log");
            File.WriteAllText(log, "first\nsecond\n");

            Assert.Equal("first\r\nsecond", LogFileReader.GetContentFileLog(log));
            Assert.Throws<Exception>(() => LogFileReader.GetContentFileLog(log + ".missing"));
        }
    }
}
