using System;
using System.IO;
using Syvafen.Fenix.UirTool;
using Xunit;

/// <summary>
/// vfr.xml: a RUIAN VFR export of one municipality (every object kind the job reads); vo.xml: the
/// election districts file (ST_UVOH), with one district of another municipality.
/// </summary>
[Collection("FenixDb")]
public class XMLtoolTests : IDisposable
{
    readonly string dir = Path.Combine(Path.GetTempPath(), "uirtool-" + Guid.NewGuid().ToString("N"));

    public XMLtoolTests() => Directory.CreateDirectory(dir);

    public void Dispose() => Directory.Delete(dir, true);

    static string Data(string name) => Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name);

    XMLtool Host(string typAkce, int kodObce = 500011, string fileXmlVo = "vo.xml") => new XMLtool
    {
        connectString = FenixDb.ConnectString, TypDb = "O", TypAkce = typAkce, kodObce = kodObce, nazevObce = "Testov",
        fileXml = Data("vfr.xml"), fileXmlVo = Data(fileXmlVo),
        // The host hands a Windows path; the batch folder goes beside the log.
        fileLog = dir + "\\XMLtool.log", Uzivatel = "operator", hodnotaNeurc = "99999", uradNazev = "Obecní úřad Testov",
        uradAdresa = "Hlavní 1, Testov", uradSoubor = "testov", uradJeORP = "0", uradKodKraje = "3115", cisloSoVo = "5", zapisOverZR = true,
    };

    static void Register() => FenixDb.Create("INSERT INTO uirokr VALUES (3701, 'Blansko')");

    [SkippableFact]
    public void NactiXmlVFR_UpdateReadsEveryAddressPointForTheHost()
    {
        Register();
        XMLtool xml = Host("AK");
        string log = "";

        Assert.True(xml.NactiXmlVFR(ref log), log);

        Assert.Equal("Akce načtení XML souboru - proběhla OK", log);
        Assert.Equal(new DateTime(2024, 6, 30, 23, 59, 59), xml.DatumXml);
        Assert.Equal(2, xml.DtPocetObj);
        // Sorted by district part, part of municipality, street: the address without a district part first.
        Assert.Equal(new[] { "20000002", "Blansko", "Testov", "", "Dolní Lhota", "", "7", "E", "", " ", "99999", "", "67802", "6002", "2", "000000000" }, Row(xml, 0));
        Assert.Equal(new[] { "20000001", "Blansko", "Testov", "Testov-střed", "Testov", "Hlavní", "12", " ", "3", "a", "700001", "Testov u Brna", "67801", "6001", "1", "200123004" }, Row(xml, 1));
        Assert.Equal(new DateTime(2015, 3, 1), xml.objPlatiOd(1));
        Assert.False(Directory.Exists(Path.Combine(dir, "SAUPO")));
    }

    static string[] Row(XMLtool x, int i) => new[]
    {
        x.objKod(i), x.objOkres(i), x.objObec(i), x.objMc(i), x.objCo(i), x.objUlice(i), x.objCd(i), x.objCdZnak(i),
        x.objCor(i), x.objCorP(i), x.objKuKod(i), x.objKu(i), x.objPsc(i), x.objVoKod(i), x.objVo(i), x.objParcela(i),
    };

    [SkippableFact]
    public void NactiXmlVFR_BatchWritesTheSauFiles()
    {
        Register();
        XMLtool xml = Host("NU");
        string log = "";

        Assert.True(xml.NactiXmlVFR(ref log), log);

        string sau = Path.Combine(dir, "SAU");
        Assert.EndsWith("|testov|0|Blansko|0|3701|0|", File.ReadAllText(Path.Combine(sau, "FENZ025.DAT")).TrimEnd());
        LinesStartWith(sau, "FENZ044.DAT", "700001|Testov u Brna|500011|0|0|0|0|", "99999|Ne");
        LinesStartWith(sau, "FENZ045.DAT",
            "3701|500011|7001|400001|99999|0| |1|12| |0|10|3|a|0|700001|200123004|1|17052001|67801|0|0|0|0| |1|20000001|1|1|1|800001|20000001|2015-03-01 00:00:00.000|2024-06-30 23:59:59.000|",
            "3701|500011|99999|400002|99999|0| |2|7|E|0|99999|0| |0|99999|000000000|1|00000000|67802|0|0|0|0| |2|20000002|1|1|1|800002|20000002|2016-04-02 00:00:00.000|2024-06-30 23:59:59.000|");
        LinesStartWith(sau, "FENZ046.DAT", "1|1|{NULL}|", "2|2|{NULL}|");
        LinesStartWith(sau, "FENZ063.DAT", "1|6001|500011|7001|1| | ||2014-01-01 00:00:00.000|{NULL}|5|1|admin|", "2|6002|500011|99999|2| | |Doln");
    }

    /// <summary>The batch files are in the machine's default code page: their ASCII beginnings are compared.</summary>
    static void LinesStartWith(string sau, string file, params string[] expected)
    {
        string[] lines = File.ReadAllLines(Path.Combine(sau, file), System.Text.Encoding.Default);
        Assert.Equal(expected.Length, lines.Length);
        for (int i = 0; i < lines.Length; i++)
            Assert.StartsWith(expected[i], lines[i].TrimStart('\uFEFF'));
    }

    [Fact]
    public void NactiXmlVFR_RefusesAFileThatIsNotTheElectionDistrictList()
    {
        XMLtool xml = Host("AK", fileXmlVo: "vfr.xml");
        string log = "";

        Assert.False(xml.NactiXmlVFR(ref log));
        Assert.StartsWith("Soubor XML - Číselník volebních okrsků - není správný soubor !!!", log);
    }

    [Fact]
    public void NactiXmlVFR_UpdateRefusesTheExportOfAnotherMunicipality()
    {
        XMLtool xml = Host("AK", kodObce: 599999);
        string log = "";

        Assert.False(xml.NactiXmlVFR(ref log));
        Assert.StartsWith("Kód obce z XML souboru neodpovídá kódu obce zadné pro aktualizaci adres !!!", log);
    }
}
