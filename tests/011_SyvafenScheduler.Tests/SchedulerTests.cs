using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using Syvafen.KZR.ISZR.VFR;
using Syvafen.Scheduler;
using Xunit;

namespace Syvafen.Scheduler.Tests
{
    public class SchedulerTests
    {
        /// <summary>Runs the scheduler as the task scheduler does, with its log directory (%temp%) in a fresh folder.</summary>
        private static int Spust(string logDir, out string vystup, params string[] args)
        {
            var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Syvafen.Scheduler.exe") + "\" " + string.Join(" ", args))
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true,
            };
            psi.EnvironmentVariables["temp"] = logDir;
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (var p = Process.Start(psi))
            {
                vystup = p.StandardOutput.ReadToEnd() + p.StandardError.ReadToEnd();
                p.WaitForExit();
                return p.ExitCode;
            }
        }

        private static string NovyAdresar()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sch-" + Guid.NewGuid().ToString("N"))).FullName;
        }

        [Fact]
        public void SwitchesAreParsedInEveryFormAndCombinedRunsSetTheirSteps()
        {
            var p = new StartupParameters(new[] { "KODAIS=7", "provedVseBezROS", "pocetDnu01:90", "nactiNotifikaceROS", "bogus:1", "nactinotififikacerobaisv" });
            Assert.Equal(7, p.KodAis);
            Assert.Equal(90, p.PocetDnu01);
            Assert.True(p.NactiNotifikaceRUIAN && p.StahniSouboryRUIAN && p.AktualizujCiselnikyRPP && p.AktualizujMaticiRPP && p.NactiNotifikaceROB && p.ZpracujNotifikaceROB);
            Assert.False(p.NactiVoRUIAN || p.NaplnDataRUIAN || p.ZpracujNotifikaceROS);
            Assert.True(p.NactiNotifikaceROBAisv);
            Assert.Equal(new[] { "bogus:1" }, p.UnknownParameters);

            var vse = new StartupParameters(new[] { "kodAis:1", "provedVse" });
            Assert.True(vse.NactiVoRUIAN && vse.NaplnDataRUIAN);
            Assert.False(vse.ZjistiExpiraciCertifikatu);
        }

        [Fact]
        public void WithoutKodAisTheHelpIsShownAndTheDailyLogIsWritten()
        {
            var dir = NovyAdresar();
            var stary = Path.Combine(dir, "Syvafen.Scheduler.20000101.log");
            File.WriteAllText(stary, "stary");
            File.SetLastWriteTime(stary, DateTime.Now.AddDays(-11));

            Assert.Equal(0, Spust(dir, out string vystup, "aktualizujRUIAN"));
            Assert.Contains("Neni zadan parametr kodAis", vystup);
            Assert.Contains("Priklad: Syvafen.Scheduler.exe kodAis:1 aktualizujRUIAN", vystup);

            var log = File.ReadAllText(Path.Combine(dir, "Syvafen.Scheduler." + DateTime.Now.ToString("yyyyMMdd") + ".log"));
            Assert.Contains("Začátek zpracování", log);
            Assert.Contains("Neni zadan parametr kodAis", log);
            Assert.Contains("Konec", log);
            Assert.False(File.Exists(stary));
        }

        [Fact]
        public void AnUnknownSwitchIsReportedAndWithNoStepTheHelpFollows()
        {
            Assert.Equal(0, Spust(NovyAdresar(), out string vystup, "kodAis:1", "/aktualizujRPP"));
            Assert.Contains("Nezname parametry prikazove radky:", vystup);
            Assert.Contains("/aktualizujRPP", vystup);
            Assert.Contains("Nebyla provedena žádná akce", vystup);
            Assert.Contains("aktualizujMaticiRPP", vystup);
        }

        [Theory]
        [InlineData("pocetDnu01:100", "pocetDnu02:100", "musi byt jiny nez PocetDnu02")]
        [InlineData("pocetDnu01:20", "pocetDnu02:10", "musi byt v intervalu 62 az 186")]
        [InlineData("pocetDnu01:100", "pocetDnu02:40", "musi byt v intervalu 7 az 31")]
        [InlineData("pocetDnu01:10", "pocetDnu02:20", "nesmi byt mensi nez PocetDnu02")]
        public void CertificateExpiryRefusesDayCountsOutsideTheRules(string dny01, string dny02, string chyba)
        {
            Assert.Equal(0, Spust(NovyAdresar(), out string vystup, "kodAis:1", "expiraceCertifikatu", dny01, dny02));
            Assert.Contains(chyba, vystup);
            Assert.DoesNotContain("Ověření expirace", vystup);
        }

        [Fact]
        public void AFailingStepEndsTheRunWithMinusOneAndTheErrorInTheLog()
        {
            var dir = NovyAdresar();
            // The RUIAN import first needs its files directory (empty in the settings), then stores the error
            // on the scheduler record: the IDM database, which Mono reaches through OLE DB only.
            // Exit code -1 reads as 255 on Linux.
            Assert.Equal(255, Spust(dir, out string vystup, "kodAis:1", "naplnDataRUIAN"));
            Assert.Contains("Aktualizace dat RUIAN ze stažených souborů...", vystup);
            var log = File.ReadAllText(Path.Combine(dir, "Syvafen.Scheduler." + DateTime.Now.ToString("yyyyMMdd") + ".log"));
            Assert.Contains("Syvafen.IDM.Business.Scheduler..ctor", log);
            Assert.Contains("Konec", log);
        }

        [Fact]
        public void RuianFilesAreTakenInDateOrderAndTheirFeaturesCountedIntoTheLog()
        {
            var dir = new DirectoryInfo(NovyAdresar());
            File.WriteAllText(Path.Combine(dir.FullName, "poznamka.txt"), "");
            using (var zip = ZipFile.Open(Path.Combine(dir.FullName, "20240202_ST_ZZSZ.xml.zip"), ZipArchiveMode.Create))
            using (var w = new StreamWriter(zip.CreateEntry("20240202_ST_ZZSZ.xml").Open()))
                w.Write("<vf:VymennyFormat xmlns:vf=\"urn:cz:isvs:ruian:schemas:VymenneFormatyTypy:v1\"><vf:Hlavicka><vf:Datum>x</vf:Datum></vf:Hlavicka>"
                    + "<vf:Data><vf:Obce><vf:Obec><vf:Kod>1</vf:Kod></vf:Obec><vf:Obec/></vf:Obce><vf:AdresniMista><vf:AdresniMisto/></vf:AdresniMista></vf:Data></vf:VymennyFormat>");
            using (var gz = new GZipStream(File.Create(Path.Combine(dir.FullName, "20240201_ST_ZZSZ.xml.gz")), CompressionMode.Compress))
            using (var w = new StreamWriter(gz))
                w.Write("<VymennyFormat><Data><Ulice><Ulice/></Ulice></Data></VymennyFormat>");

            var log = new FileInfo(Path.Combine(dir.FullName, "ruian.log"));
            var konverze = new Konverze(log);
            var soubory = konverze.DejSouboryObci(dir);
            Assert.Equal(new[] { "20240201_ST_ZZSZ.xml.gz", "20240202_ST_ZZSZ.xml.zip" }, Array.ConvertAll(soubory, f => f.Name));

            foreach (var f in soubory)
                Assert.IsType<NotImplementedException>(Record.Exception(() => konverze.ZpracujSoubor(f, true, true)).GetBaseException());
            var text = File.ReadAllText(log.FullName);
            Assert.Contains("20240201_ST_ZZSZ.xml.gz (aktualizace): Ulice 1", text);
            Assert.Contains("20240202_ST_ZZSZ.xml.zip (aktualizace): AdresniMisto 1, Obec 2", text);
        }
    }
}
