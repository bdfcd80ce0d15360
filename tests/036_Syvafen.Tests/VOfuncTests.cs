using System;
using System.Data.Odbc;
using System.IO;
using System.Linq;
using System.Text;
using Syvafen.Fenix.UirTool;
using Xunit;

[Collection("FenixDb")]
public class VOfuncTests : IDisposable
{
    const string Header = "KodRUIAN;KodObce;KodMO;KodCasti;KodUlice;CisloDomovni;ZnakCislaDom;CisloOrient;ZnakCislaOrient;KodSO;KodADM;NazevObce;NazevMO;NazevMOMC;NazevCasti;NazevUlice;TypSO;Adresa;CisloVO";

    readonly string dir = Path.Combine(Path.GetTempPath(), "uirtool-" + Guid.NewGuid().ToString("N"));

    public VOfuncTests() => Directory.CreateDirectory(dir);

    public void Dispose() => Directory.Delete(dir, true);

    VOfunc Host(string typDb, params string[] csvLines)
    {
        string csv = Path.Combine(dir, "vo.csv");
        File.WriteAllLines(csv, new[] { Header }.Concat(csvLines), Encoding.GetEncoding(1250));
        return new VOfunc
        {
            connectString = FenixDb.ConnectString, TypDb = typDb, kodObce = 500011, nazevObce = "Testov",
            fileCsv = csv, fileLog = Path.Combine(dir, "vo.log"), Uzivatel = "operator",
        };
    }

    [SkippableFact]
    public void NactiVO_csv_WritesTheDistrictNumbersOfTheFoundAddresses()
    {
        FenixDb.Create(
            "INSERT INTO uirzuj VALUES (500011, 'Testov')",
            "INSERT INTO uirmc VALUES (500011, 1, 'Testov-střed')",
            "INSERT INTO uirco VALUES (500011, 1, 'Testov')",
            "INSERT INTO uirnuvp VALUES (1, 'Hlavní'), (2, 'Polní')",
            "INSERT INTO uiruvp VALUES (500011, 1, 1), (500011, 2, 2)",
            "INSERT INTO uirdat VALUES (1, 500011, 1, 1, 1, 12, ' ', 3, 'a', 20000001), (2, 500011, 1, 1, 2, 40, ' ', NULL, NULL, NULL)," +
            " (3, 500011, 1, 1, 2, 41, ' ', NULL, NULL, NULL)",
            "INSERT INTO uiriuo VALUES (2, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 2), (3, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1)");
        VOfunc vo = Host("O",
            "1;500011;;1;10;12;;3;a;800001;20000001;Testov;;Testov-střed;Testov;Hlavní;č.p.;Hlavní 12/3a, Testov;4",
            "2;500011;;1;11;40;;;;800002;20000002;Testov;;Testov-střed;Testov;Polní;č.p.;Polní 40, Testov;2",
            "3;500011;;1;11;99;;;;800003;20000003;Testov;;Testov-střed;Testov;Polní;č.p.;Polní 99, Testov;2",
            "4;599999;;1;11;1;;;;800004;20000004;Jinde;;;Jinde;;č.p.;Jinde 1;1",
            "5;500011;;1;11;41;;;;800005;20000005;Testov;;Testov-střed;Testov;Polní;č.p.;Polní 41, Testov;");
        string log = "";

        Assert.True(vo.NactiVO_csv(ref log), log);

        Assert.Contains("Bylo zapsáno nových změn: 1 VO z: 3  ověřovaných adres.\r\nNebylo nalezeno: 1 adres z CSV.", log);
        Assert.Contains("Počet řádků s neuvedeným VO: 1\r\nPočet řádků s neplatným kódem obce: 1\r\nCelkem počet neplatných CSV řádků: 2", log);
        Assert.EndsWith("Rozdíly ve VO: 2", log);
        string report = File.ReadAllText(vo.fileLog);
        Assert.Contains("00002 - rozdíl v čísle VO mezi UIR a CSV(RUIAN): 0 <> 4  pro: Hlavní 12/3a, Testov  (nový řádek)", report);
        Assert.Contains("00003 - rozdíl v čísle VO mezi UIR a CSV(RUIAN): 1 <> 2  pro: Polní 40, Testov" + Environment.NewLine, report);
        Assert.Contains("00004 - nenalezena adresa: Polní 99, Testov", report);
        Assert.Contains("00005 - neplatný kód obce !", report);
        using (var conn = new OdbcConnection(FenixDb.ConnectString))
        using (var cmd = new OdbcCommand("SELECT indexd, koduo1, cislovo_rn FROM uiriuo ORDER BY indexd", conn))
        {
            conn.Open();
            using (var rows = cmd.ExecuteReader())
            {
                var read = Enumerable.Range(0, 3).Select(_ => rows.Read() ? rows.GetInt32(0) + ":" + rows.GetInt32(1) + ":" + rows.GetInt32(2) : "");
                Assert.Equal(new[] { "1:0:4", "2:1:2", "3:1:1" }, read.ToArray());
            }
        }
    }

    [Fact]
    public void NactiVO_csv_RejectsAnUnknownDatabaseType()
    {
        VOfunc vo = Host("", "1;500011;;1;10;12;;3;a;800001;20000001;Testov;;;Testov;Hlavní;č.p.;Hlavní 12;4");
        string log = "";

        Assert.False(vo.NactiVO_csv(ref log));
        Assert.Equal("! - neplatná identifikace typu databáze: ", log);
        Assert.Contains("! Přerušeno chybou: \r\n! - neplatná identifikace typu databáze: ", File.ReadAllText(vo.fileLog));
    }
}
