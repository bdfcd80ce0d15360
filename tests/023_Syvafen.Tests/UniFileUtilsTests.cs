using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using Syvafen.Fenix.RobTool;
using Xunit;

/// <summary>
/// RobTool's file helpers (global, internal UniFileUtils), called as the library holds them.
/// </summary>
public class UniFileUtilsTests : IDisposable
{
    readonly string dir = Path.Combine(Path.GetTempPath(), "robtool-" + Guid.NewGuid().ToString("N"));

    public UniFileUtilsTests() => Directory.CreateDirectory(dir);

    public void Dispose() => Directory.Delete(dir, true);

    static object Call(string method, params object[] args) =>
        typeof(VSfunc).Assembly.GetType("UniFileUtils").GetMethod(method, BindingFlags.Public | BindingFlags.Static).Invoke(null, args);

    string File(string name, string firstLine)
    {
        string path = Path.Combine(dir, name);
        System.IO.File.WriteAllText(path, firstLine + "\r\ndata\r\n");
        return path;
    }

    [Fact]
    public void KontrolaHlavicky_AcceptsOnlyTheExactFirstLine()
    {
        Assert.True((bool)Call("kontrolaHlavicky", File("dobry.csv", "PRIJMENI;JMENO"), "PRIJMENI;JMENO", true));
        Assert.False((bool)Call("kontrolaHlavicky", File("spatny.csv", "prijmeni;jmeno"), "PRIJMENI;JMENO", true));
        Assert.False((bool)Call("kontrolaHlavicky", File("prazdny.csv", ""), "PRIJMENI;JMENO", true));
    }

    [Fact]
    public void DirList_ListsTheMaskedFilesWithTheHeader()
    {
        string good = File("a.csv", "HLAVICKA");
        File("b.csv", "JINA");
        File("c.txt", "HLAVICKA");
        var all = new List<string>();
        var headed = new List<string>();

        Assert.Equal(2, (int)Call("dirList", dir, "*.csv", "", all));
        object[] args = { dir, "*.csv", "HLAVICKA", headed };
        Assert.Equal(1, (int)Call("dirList", args));
        Assert.Equal(new[] { good }, (List<string>)args[3]);
        Assert.Equal(-1, (int)Call("dirList", Path.Combine(dir, "chybi"), "*.csv", "", all));
    }

    [Fact]
    public void GetVersionDll_NamesTheLibraryFile()
    {
        Assert.EndsWith("(" + typeof(VSfunc).Assembly.Location + ")", new VSfunc().GetVersionDll);
    }
}
