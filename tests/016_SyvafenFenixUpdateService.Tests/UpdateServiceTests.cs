using System;
using System.IO;
using System.Linq;
using System.Reflection;
using Microsoft.Win32;
using Xunit;

namespace Syvafen.Fenix.UpdateService.Tests
{
    public class UpdateServiceTests : IClassFixture<StoreServer>
    {
        private readonly StoreServer store;

        public UpdateServiceTests(StoreServer store)
        {
            this.store = store;
        }

        private static void StartProgram(params string[] args)
        {
            typeof(UpdateService).Assembly.GetType("Syvafen.Fenix.UpdateService.Program")
                .GetMethod("FillInputValuesAndStart", BindingFlags.NonPublic | BindingFlags.Static)
                .Invoke(null, new object[] { args });
        }

        [Fact]
        public void TypeD_DownloadsSharedFileAndWritesResultLog()
        {
            File.WriteAllText(Path.Combine(store.DataFolder, "shared.txt"), "shared content");
            string target = Path.Combine(store.DataFolder, "target.txt");
            string log = Path.Combine(store.DataFolder, "download.log");

            StartProgram("-f:" + target, "-t:d", "-r:http://localhost:" + StoreServer.Port + "/shared.txt", "-l:" + log);

            Assert.Equal("shared content", File.ReadAllText(target));
            Assert.Equal(new[] { "OK", target }, File.ReadAllLines(log));

            StartProgram("-f:" + target, "-t:D", "-r:http://localhost:" + StoreServer.Port + "/missing.txt", "-l:" + log);

            Assert.Equal(new[] { "OK", target, "Error" }, File.ReadAllLines(log).Take(3));
            Assert.False(File.Exists(target));
        }

        [Fact]
        public void Feedback_GoesToStoreOncePerValidLicenceId()
        {
            FeedbackSupport feedback = new FeedbackSupport(new[] { "012345|Fenix", "12345", "012345", "654321" },
                UpdateService.InstallBatchType.P, UpdateService.InstallActionType.I, LoggingSupport.LogMessageLevel.Warning,
                "8.71.055", "8.71.060", "patch");

            Assert.True(feedback.SendInfoFeedback(false));

            string[] sent = Directory.GetFiles(Path.Combine(store.DataFolder, "feedback")).Select(Path.GetFileName).OrderBy(n => n).ToArray();
            Assert.Equal(new[] { "012345_1.xml", "654321_2.xml" }, sent);
            string xml = File.ReadAllText(Path.Combine(store.DataFolder, "feedback", "012345_1.xml"));
            Assert.Contains("FinishedWithWarnings", xml);
            Assert.Contains("8.71.060", xml);
        }

        [Fact]
        public void ConnectionInfo_ReadThroughSessionVault()
        {
            SessionVaultClientProperties vault = new SessionVaultClientProperties();
            // the launcher's session, as 019 writes it: DSN;DbLogin;DbPwd;user;userPwd
            vault.CreateSession(StringToHexaConvertor.TextToHexa("fenix;sa;heslo;novak;tajne"));
            Assert.NotEmpty(vault.SessionId);
            // the DSN's ODBC entry names the server and the database
            using (RegistryKey dsn = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\ODBC\ODBC.INI\fenix"))
            {
                dsn.SetValue("Server", "srv01");
                dsn.SetValue("Database", "FENIX");
            }

            Repository.ReadConnectionInfo("¤|" + vault.SessionId + "|" + vault.Nonce);
            Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\ODBC\ODBC.INI\fenix");

            Assert.Equal("fenix", Repository.ActConnDB.ODBC);
            Assert.Equal("sa", Repository.ActConnDB.DbLogin);
            Assert.Equal("heslo", Repository.ActConnDB.DbPwd);
            Assert.Equal("novak", Repository.ActConnDB.ULogin);
            Assert.Equal("tajne", Repository.ActConnDB.UPwd);
            // with no configuration file, the session's database is the one the install upgrades
            ConfigurationManager.ReadConfiguration();
            database db = Assert.Single(ConfigurationManager.Configuration.databases);
            Assert.Equal("srv01", db.Server);
            Assert.Equal("FENIX", db.Name);
            // the session is closed after reading: a second read finds nothing
            Assert.Equal(string.Empty, new SessionVaultClientProperties().ReadSession(vault.SessionId, vault.Nonce));
            new SessionVaultClient().ShutdownServer();
        }

        [Fact]
        public void Configuration_DatabasesGiveBackupCommandLine()
        {
            string file = Path.Combine(store.DataFolder, "Syvafen.Fenix.UpdateService.config");
            File.WriteAllText(file, "<configuration><databases>" +
                "<database Server=\"srv01\" Name=\"FENIX\" ODBC=\"dsn\" DbLogin=\"sa\" DbPwd=\"\" ULogin=\"u\" UPwd=\"\" MakeBackup=\"yes\" BackupFolder=\"C:\\Backup\" TempFolder=\"C:\\Temp\" />" +
                "</databases></configuration>");

            configuration config = ConfigurationSerializer.GetConfiguration(file, out ConfigurationManager.ConfigurationLoadnigStateEnum state);

            Assert.Equal(ConfigurationManager.ConfigurationLoadnigStateEnum.SuccessfullyLoaded, state);
            Assert.Equal(databaseMakeBackup.yes, Assert.Single(config.databases).MakeBackup);
        }

        [Fact]
        public void ResultLog_MaxLevelOfTheRun()
        {
            Assert.True(LoggingSupport.SetUpLoggingForProcess());
            LoggingSupport.WriteLog("step", LoggingSupport.LogMessageLevel.Information);
            LoggingSupport.WriteLog("careful", LoggingSupport.LogMessageLevel.Warning);

            string text = string.Empty;
            Assert.Equal(LoggingSupport.LogMessageLevel.Warning, LoggingSupport.GetCurrentLogMessageLevel(ref text));
            Assert.StartsWith("(1) ", text);
        }

        [Fact]
        public void ResultLog_UnfinishedLastStepIsNoSuccess()
        {
            Assert.True(LoggingSupport.SetUpLoggingForProcess());
            LoggingSupport.WriteLog("Začátek: Příprava instalace ...", LoggingSupport.LogMessageLevel.Main);
            LoggingSupport.WriteLog("Konec: Příprava instalace.", LoggingSupport.LogMessageLevel.Main);
            LoggingSupport.WriteLog("Začátek: Aktualizace HELIOS Fenix 8.71.060 ...", LoggingSupport.LogMessageLevel.Main);

            string review = new LogFileList(LoggingSupport.LogID, LoggingSupport.LogFolder).GetMainReviewText();

            Assert.Contains("Některé operace nebyly provedeny", review);
            Assert.Contains(" [    ]  -  Aktualizace HELIOS Fenix 8.71.060", review);
        }

        [Fact]
        public void WorkstationInfo_Collected()
        {
            WorkstationInfo info = WorkstationInfoCollector.Collect();

            Assert.False(string.IsNullOrEmpty(info.OsVersion));
            Assert.True(info.MonitorCount >= 1);
        }
    }
}
