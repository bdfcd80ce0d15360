using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using Syvafen.Fenix.RobTool;
using Xunit;

public class VSfuncTests : IDisposable
{
    const string Header = "PRIJMENI;JMENO;DATUM_NAROZENI;RODNE_PRIJMENI;OBEC;OBEC_COBCE;ULICE;OBJEKT;CISLO;C_OR;MISTO_NAROZENI;MISTO_NAROZENI_STAT;OBCANSTVI;VOLOKR;JMENO_STAV;PRIJMENI_STAV;ADRESA_POBYTU_STAV;OBCANSTVI_STAV;DATUM_NAROZENI_STAV;MISTO_NAROZENI_STAV;ZPOCHYBNENO_UMRTI;ADRESA_URADU";

    static readonly string[] Register =
    {
        "INSERT INTO uirstat VALUES (1, 1, 'CZE', 'Česká republika', 1)",
        "INSERT INTO uirzuj VALUES (500011, 'Testov')",
        "INSERT INTO uirco VALUES (500011, 1, 'Testov')",
        "INSERT INTO uirnuvp VALUES (1, 'Hlavní'), (2, 'Polní')",
        "INSERT INTO uiruvp VALUES (500011, 1, 1), (500011, 2, 2)",
        "INSERT INTO uirdat VALUES (1, 500011, NULL, 1, 1, 12, ' ', 3, 'a', NULL), (2, 500011, NULL, 1, 2, 40, ' ', NULL, NULL, NULL)",
        "INSERT INTO uiriuo VALUES (1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, NULL), (2, 2, 0, 0, 0, 0, 0, 0, 0, 0, 0, NULL)",
        "INSERT INTO robobcan VALUES (1, 500011, 1, 'Jan', 'Novák', '1980-02-01', 'Novák', 'T', 1, NULL)," +
        " (2, 500011, 2, 'Eva', 'Svobodová', '1975-03-25', 'Malá', 'T', 1, NULL)," +
        " (3, 500011, 1, 'Petr', 'Dvořák', '1990-12-31', 'Dvořák', 'T', 1, NULL)," +
        " (4, 500011, 1, 'Ema', 'Nová', '2015-06-01', 'Nová', 'T', 1, NULL)",
        "INSERT INTO rob2obcan VALUES (1), (2), (3), (4)",
    };

    readonly string dir = Path.Combine(Path.GetTempPath(), "robtool-" + Guid.NewGuid().ToString("N"));
    readonly CultureInfo culture = Thread.CurrentThread.CurrentCulture;

    public VSfuncTests()
    {
        Directory.CreateDirectory(dir);
        // The host runs with Czech regional settings; the report's dates follow them.
        Thread.CurrentThread.CurrentCulture = new CultureInfo("cs-CZ");
    }

    public void Dispose()
    {
        Thread.CurrentThread.CurrentCulture = culture;
        Directory.Delete(dir, true);
    }

    VSfunc Host(string typDb, params string[] csvLines)
    {
        string csv = Path.Combine(dir, "seznam.csv");
        File.WriteAllLines(csv, new[] { Header }.Concat(csvLines), Encoding.GetEncoding(1250));
        return new VSfunc
        {
            connectString = FenixDb.ConnectString, TypDb = typDb, kodObce = 500011, nazevObce = "Testov",
            fileCsv = csv, fileLog = Path.Combine(dir, "robtool.log"), Uzivatel = "operator",
            DatVoleb = new DateTime(2024, 10, 15), TypSeznamu = "S",
        };
    }

    [SkippableFact]
    public void NactiVS_csv_ComparesTheRollWithTheRegisterAndWritesTheReport()
    {
        FenixDb.Create(Register);
        VSfunc vs = Host("O",
            "Novák;Jan;01.02.1980;;Testov;Testov;Hlavní;č.p.;12;3a;;;CZE;1;A;A;A;A;A;;N;N",
            "Svobodová;Eva;25.03.1975;Malá;Testov;Testov;Hlavní;č.p.;40;;;;CZE;2;A;A;A;A;A;;N;N",
            "Černý;Karel;05.06.1960;;Testov;Testov;Hlavní;č.p.;12;;;;CZE;1;N;A;A;A;A;;N;N",
            "Malý;Ivo;01.01.1970;;Jinde;Jinde;;č.p.;1;;;;CZE;1;A;A;A;A;A");
        string log = "";

        Assert.True(vs.NactiVS_csv(ref log), log);

        Assert.Contains("Bylo nalezeno osob           : 2 z 3 v ZR", log);
        Assert.Contains("Nebylo nalezeno osob         : 1 ze ZR", log);
        Assert.Contains("Nalezeno s rozdíly           : 1", log);
        Assert.Contains("Počet osob zpochybněné údaje : 1", log);
        Assert.Contains("Počet osob navíc v ROB       : 1", log);
        Assert.Contains("Počet řádků s neplatným názvem obce : 1", log);
        string report = File.ReadAllText(vs.fileLog);
        Assert.Contains("00003 - Svobodová Eva, 25.03.1975\r\n... v ZR :Malá, Testov, Testov, Hlavní, č.p. 40/ 0", report);
        Assert.Contains("... v ROB:, Testov, Testov, Polní, č.p. 40/ ", report);
        Assert.Contains("00004 - nenalezen ! - Černý Karel, 05.06.1960", report);
        Assert.Contains("00004 - Černý Karel, 05.06.1960 - jméno /nesprávný  (osoba nenalezena v ROB !)", report);
        Assert.Contains("00005 - neplatná obec ! - Jinde", report);
        Assert.Contains(" - DVOŘÁK PETR, 31.12.1990, DVOŘÁK, Testov, Testov, Hlavní, č.p. 12/ 3a", report);
        Assert.DoesNotContain("NOVÁ EMA", report);
    }

    [SkippableFact]
    public void NactiVS_csv_StopsWhenTheRegisterHoldsNobodyForTheMunicipality()
    {
        FenixDb.Create();
        VSfunc vs = Host("O", "Novák;Jan;01.02.1980;;Testov;Testov;Hlavní;č.p.;12;3a;;;CZE;1;A;A;A;A;A;;N;N");
        string log = "";

        Assert.False(vs.NactiVS_csv(ref log));
        Assert.Equal("! - žádná data v DB ke kontrole pro: Testov", log);
    }

    [SkippableFact]
    public void NactiVS_csv_FailsOnALineWithTooFewFields()
    {
        FenixDb.Create(Register);
        VSfunc vs = Host("O", "Novák;Jan;01.02.1980;;Testov");
        string log = "";

        Assert.False(vs.NactiVS_csv(ref log));
        Assert.Contains("! - chyba conectodbc:", log);
        Assert.Contains(" - ! chyba sql:", File.ReadAllText(vs.fileLog));
    }

    [Fact]
    public void NactiVS_csv_RejectsAnUnknownDatabaseTypeBeforeConnecting()
    {
        VSfunc vs = Host("X", "Novák;Jan;01.02.1980;;Testov;Testov;Hlavní;č.p.;12;3a;;;CZE;1;A;A;A;A;A;;N;N");
        vs.connectString = "Driver={none}";
        string log = "";

        Assert.False(vs.NactiVS_csv(ref log));
        Assert.Equal("! - neplatná identifikace typu databáze: X", log);
        Assert.Contains("! - neplatná identifikace typu databáze: X", File.ReadAllText(vs.fileLog));
    }
}
