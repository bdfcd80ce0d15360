using System;
using System.IO;
using Syvafen.Fenix.Cuzk;
using Xunit;

// The VFK exchange file: header check, the blocks found and their rows, the fields of a data line.
public class VfkTests
{
    internal static readonly string[] Header =
    {
        "&HVERZE;\"6.0\"", "&HVYTVORENO;\"14.12.2026 10:00:00\"", "&HPUVOD;\"ISKN\"", "&HCODEPAGE;\"UTF-8\"",
        "&HSKUPINA;\"VLST\"", "&HJMENO;\"Novák Jan\"", "&HPLATNOST;\"14.12.2026 00:00:00\";\"14.12.2026 00:00:00\"",
        "&HZMENY;0", "&HNAVRHY;0", "&HOSOBDATA;\"1\""
    };

    // A VFK file as the cadastre writes it: Windows line ends, UTF-8.
    internal static string WriteVfk(params string[] lines)
    {
        string file = Path.Combine(Path.GetTempPath(), "katastr-" + Guid.NewGuid().ToString("N") + ".vfk");
        File.WriteAllText(file, string.Join("\r\n", lines) + "\r\n");
        return file;
    }

    [Fact]
    public void CheckFileCountsTheRowsOfEachImportedBlock()
    {
        string file = WriteVfk(Header);
        File.AppendAllText(file, string.Join("\r\n",
            "&BOPSUB;ID N30;STAV_DAT N2", "&DOPSUB;1;0", "&DOPSUB;2;0",
            "&BPAR;ID N30;STAV_DAT N2", "&DPAR;10;0",
            "&BBUD;ID N30", "&DBUD;20", "&DBUD;21", "&DBUD;22",
            "&BTEL;ID N30", "&DTEL;30",
            "&BVLA;ID N30", "&DVLA;40", "&DVLA;41",
            "&BXYZ;ID N30", "&DXYZ;1", "&K") + "\r\n");
        var vfk = new CuzkVfk();
        string[] blocks = null, counts = null;
        vfk.TestCuzkEvent01 += (ref string[] b, ref string[] n) => { blocks = b; counts = n; };

        COMResult result = vfk.CheckFile(file);

        Assert.Equal((int)EnResultState.Ok, result.ResultState);
        // the blocks this import handles, in the file's order; others (XYZ) are left out
        Assert.Equal(new[] { "&BOPSUB", "&BPAR", "&BBUD", "&BTEL", "&BVLA" }, blocks);
        Assert.Equal(new[] { "2", "1", "3", "1", "2" }, counts);
    }

    [Fact]
    public void TheUseBlockAndABlockAfterAnEmptyLineAreCounted()
    {
        string file = WriteVfk(Header);
        File.AppendAllText(file, string.Join("\r\n",
            "&BUCEL;KOD N2;NAZEV T60", "&DUCEL;1;\"bydlení\"", "", "&BPAR;ID N30", "&DPAR;10", "&K") + "\r\n");
        var vfk = new CuzkVfk();
        string[] blocks = null, counts = null;
        vfk.TestCuzkEvent01 += (ref string[] b, ref string[] n) => { blocks = b; counts = n; };

        vfk.CheckFile(file);

        Assert.Equal(new[] { "&BUCEL", "&BPAR" }, blocks);
        Assert.Equal(new[] { "1", "1" }, counts);
    }

    [Fact]
    public void AFileWithAWrongHeaderIsRefused()
    {
        // an older format version, and a file of changes only
        string oldVersion = WriteVfk((string[])Header.Clone());
        File.WriteAllText(oldVersion, File.ReadAllText(oldVersion).Replace("\"6.0\"", "\"5.0\""));
        string changes = WriteVfk((string[])Header.Clone());
        File.WriteAllText(changes, File.ReadAllText(changes).Replace("&HZMENY;0", "&HZMENY;1"));
        // the version is read with the host's Czech number format (decimal comma)
        System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("cs-CZ");

        foreach (string file in new[] { oldVersion, changes })
        {
            COMResult result = new CuzkVfk().CheckFile(file);
            Assert.Equal((int)EnResultState.ValidationError, result.ResultState);
        }
        Assert.Contains("Chybná &HVERZE: 5.0", new CuzkVfk().CheckFile(oldVersion).Message);
    }

    [Fact]
    public void DataLineFieldsAreReadInTurn()
    {
        var vfk = new CuzkVfk();
        string line = "&DOPSUB;1234;\"Novák \"\"U Lípy\"\"\";\"\";\"01.02.2003 00:00:00\";17";
        int position = 0;

        Assert.Equal("&DOPSUB", vfk.parseDataLine(line, 'H', ref position));
        Assert.Equal("1234", vfk.parseDataLine(line, 'N', ref position));
        Assert.Equal("Novák \"U Lípy\"", vfk.parseDataLine(line, 'T', ref position));
        Assert.Equal("", vfk.parseDataLine(line, 'T', ref position));
        Assert.Equal("01.02.2003 00:00:00", vfk.parseDataLine(line, 'D', ref position));
        Assert.Equal("17", vfk.parseDataLine(line, 'N', ref position));
    }

    [Fact]
    public void AnEmptyDateEndsAtItsSeparator()
    {
        var vfk = new CuzkVfk();
        string line = "&DVLA;40;;\"Novák\"";
        int position = 0;

        Assert.Equal("&DVLA", vfk.parseDataLine(line, 'H', ref position));
        Assert.Equal("40", vfk.parseDataLine(line, 'N', ref position));
        Assert.Equal("", vfk.parseDataLine(line, 'D', ref position));
        Assert.Equal("Novák", vfk.parseDataLine(line, 'T', ref position));
    }
}
