using System;
using System.IO;
using System.IO.Compression;
using Syvafen.ZipTools;
using Xunit;

public class ZipToolTests
{
    [Fact]
    public void ZIPDecompress_ExtractsTheArchiveIntoTempKzrAndReturnsTheFile()
    {
        string temp = Path.Combine(Path.GetTempPath(), "ziptool-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(temp);
        string previous = Environment.GetEnvironmentVariable("temp");
        Environment.SetEnvironmentVariable("temp", temp);
        try
        {
            string archive = Path.Combine(temp, "data.zip");
            using (ZipArchive zip = ZipFile.Open(archive, ZipArchiveMode.Create))
            using (StreamWriter w = new StreamWriter(zip.CreateEntry("data").Open()))
                w.Write("obsah");

            FileInfo result = ZipTool.ZIPDecompress(new FileInfo(archive));

            Assert.Equal("data", result.Name);
            Assert.Equal(Path.Combine(temp, "KZR"), result.DirectoryName);
            Assert.Equal("obsah", File.ReadAllText(result.FullName));
        }
        finally
        {
            Environment.SetEnvironmentVariable("temp", previous);
            Directory.Delete(temp, true);
        }
    }

    [Fact]
    public void ZIPDecompress_ReportsAnArchiveItCannotRead()
    {
        string temp = Path.Combine(Path.GetTempPath(), "ziptool-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(temp);
        string previous = Environment.GetEnvironmentVariable("temp");
        Environment.SetEnvironmentVariable("temp", temp);
        try
        {
            string archive = Path.Combine(temp, "data.zip");
            File.WriteAllText(archive, "not a zip archive");

            Assert.Throws<IOException>(() => ZipTool.ZIPDecompress(new FileInfo(archive)));
        }
        finally
        {
            Environment.SetEnvironmentVariable("temp", previous);
            Directory.Delete(temp, true);
        }
    }
}
