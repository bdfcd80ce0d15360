using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using System.Net;
using System.Text;
using System.Threading;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Xunit;

// The tests share Syvafen.Core.dll.config beside the assembly, so they run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Syvafen.Core.Tests
{
    public class ConfigurationTests
    {
        private static string CopyOfShippedConfig(string dropSection = null)
        {
            string dir = Path.Combine(Path.GetTempPath(), "core-tests-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            string target = Path.Combine(dir, "Syvafen.Core.dll.config");
            File.Copy(typeof(Config).Assembly.Location, Path.Combine(dir, "Syvafen.Core.dll"));
            XDocument config = XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Syvafen.Core.dll.config"));
            if (dropSection != null)
            {
                config.Root.Element(dropSection).Remove();
                config.Root.Element("configSections").Elements().Where(e => (string)e.Attribute("name") == dropSection).Remove();
            }
            config.Save(target);
            return target;
        }

        [Fact]
        public void EncryptedSettingIsStoredScrambledAndReadBackPlain()
        {
            string path = CopyOfShippedConfig();
            new Config(path).SetParametrValue("SQLConfigurationIDM", "Password", true, "tajne-heslo");

            Config reread = new Config(path);
            Assert.Equal("tajne-heslo", reread.GetParametrValue("SQLConfigurationIDM", "Password", true));
            string stored = reread.GetParametrValue("SQLConfigurationIDM", "Password", false);
            Assert.NotEqual("tajne-heslo", stored);
            Assert.Equal("tajne-heslo", new Crypto().Decrypt(stored));
        }

        [Fact]
        public void WebConfigGivenByPathIsReadAndSaved()
        {
            string shipped = CopyOfShippedConfig();
            string path = Path.Combine(Path.GetDirectoryName(shipped), "Web.config");
            File.Move(shipped, path);
            new Config(path).SetParametrValue("SQLConfigurationIDM", "Database", false, "jina");

            Assert.Equal("jina", new Config(path).GetParametrValue("SQLConfigurationIDM", "Database", false));
        }

        [Fact]
        public void StoreSettingsComeFromTheLocatedConfigAndGiveItsConnectString()
        {
            SQLConfig idm = new SQLConfig(SQLConfig.enUloziste.IDM);

            Assert.Equal(enDatabaze.MSSQL, idm.TypDatabaze);
            Assert.StartsWith(AppDomain.CurrentDomain.BaseDirectory.TrimEnd('/', '\\'), Path.GetDirectoryName(idm.ConfigFileName));
            idm.Login = "sa";
            idm.Password = "pw";
            Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=localhost;Initial Catalog=idm;User ID=sa;Password=pw",
                idm.GetConnectStringFile2DB());
            Assert.Equal("[localhost]\\fenix_ii", DataConnector.GetInstance(SQLConfig.enUloziste.FENIX_II).ToString());
        }

        [Fact]
        public void MissingStoreSectionOrUnknownDatabaseTypeIsAConfigError()
        {
            string withoutRob = CopyOfShippedConfig("SQLConfigurationROB");
            Assert.Throws<ConfigException>(() => new SQLConfig(SQLConfig.enUloziste.ROB, new Config(withoutRob)));

            string badType = CopyOfShippedConfig();
            new Config(badType).SetParametrValue("SQLConfigurationROS", "TypDB", false, "Access");
            ConfigException ex = Assert.Throws<ConfigException>(() => new SQLConfig(SQLConfig.enUloziste.ROS, new Config(badType)));
            Assert.Contains("SQLConfigurationROS", ex.Message);
        }

        [Fact]
        public void SavedApplicationFlagsKeepEverySetting()
        {
            string path = CopyOfShippedConfig();
            ApplicationConfig cfg = new ApplicationConfig(path);
            cfg.PridatParametryDatumNarozeniDoklad = true;
            cfg.AISVMax = 1500;
            cfg.Ulozit();

            ApplicationConfig reread = new ApplicationConfig(path);
            Assert.True(reread.PridatParametryDatumNarozeniDoklad);
            Assert.Equal(100, reread.AISVMax);
            Assert.Equal(120, reread.EGonTimeout);
        }

        [Fact]
        public void TraceLogWritesTheDailyFileOnlyWhenSwitchedOn()
        {
            string dir = Path.Combine(Path.GetTempPath(), "core-trace-" + Guid.NewGuid().ToString("N"));
            ApplicationConfig cfg = new ApplicationConfig();
            try
            {
                cfg.AdresarLogovaniTraceLogu = dir;
                cfg.VytvaretTraceLogy = false;
                cfg.Ulozit();
                new TraceLog().TraceAction("skryto", "test", enTraceLineType.Information);
                Assert.False(Directory.Exists(dir));

                cfg.VytvaretTraceLogy = true;
                cfg.Ulozit();
                TraceLog log = new TraceLog();
                log.TraceAction("akce zapsana", "CoreTests", enTraceLineType.Warning);
                string text = File.ReadAllText(log.FilePath);
                Assert.Contains("akce zapsana", text);
                Assert.Contains("CoreTests", text);
            }
            finally
            {
                cfg.VytvaretTraceLogy = false;
                cfg.Ulozit();
            }
        }
    }

    public class FileTests
    {
        [Fact]
        public void GZipRoundTripKeepsContentAndIsRecognised()
        {
            // no temp variable, as on Linux: the system temp folder takes its place
            Environment.SetEnvironmentVariable("temp", null);
            string dir = Path.Combine(Path.GetTempPath(), "core-gz-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            FileInfo source = new FileInfo(Path.Combine(dir, "data.xml"));
            File.WriteAllText(source.FullName, "<a>obsah</a>");

            FileInfo packed = FileCompressor.GZIPCompress(source);
            Assert.Equal("data.xml.gz", packed.Name);
            Assert.True(FileCompressor.CheckIsGZipFile(packed));
            Assert.False(FileCompressor.CheckIsZipFile(packed));
            Assert.False(FileCompressor.CheckIsGZipFile(source));

            FileInfo unpacked = FileCompressor.GZIPDecompress(packed);
            Assert.Equal("data.xml", unpacked.Name);
            Assert.StartsWith(Path.GetTempPath(), unpacked.FullName);
            Assert.Equal("<a>obsah</a>", File.ReadAllText(unpacked.FullName));
        }

        [Fact]
        public void DownloadRetriesUntilTheServerAnswersAndGivesUpWithADataError()
        {
            int port = 18000 + new Random().Next(2000);
            string url = "http://127.0.0.1:" + port + "/soubor.txt";
            string target = Path.Combine(Path.GetTempPath(), "core-dl-" + Guid.NewGuid().ToString("N") + ".txt");

            using (HttpListener listener = new HttpListener())
            {
                listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
                listener.Start();
                int calls = 0;
                Thread server = new Thread(() =>
                {
                    while (calls < 3)
                    {
                        HttpListenerContext ctx = listener.GetContext();
                        calls++;
                        ctx.Response.StatusCode = calls < 3 ? 503 : 200;
                        byte[] body = Encoding.UTF8.GetBytes(calls < 3 ? "busy" : "stazeno");
                        ctx.Response.OutputStream.Write(body, 0, body.Length);
                        ctx.Response.Close();
                    }
                });
                server.Start();
                FileInfo file = InternetDownloader.GetFile(url, target);
                server.Join();
                Assert.Equal(3, calls);
                Assert.Equal("stazeno", File.ReadAllText(file.FullName));
            }

            DataException error = Assert.Throws<DataException>(() => InternetDownloader.GetFile(url, target));
            Assert.Contains(url, error.Message);
            Assert.Throws<InvalidOperationException>(() => InternetDownloader.GetFile(url, "/no/such/dir/x.txt"));
        }
    }
}
