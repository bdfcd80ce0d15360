using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis;
using Xunit;

public class ZodpovednaOsobaTests
{
    const string Kod = "000102030405060708090a0b0c0d0e0f101112131415161718191a1b1c1d1e1f";

    // The package that CSUIS hands to a responsible person: AES-256-ECB with the personal code,
    // base64, texts ended by CR LF and filled up to whole blocks.
    static string Zasifruj(byte[] data)
    {
        var blok = new byte[(data.Length + 15) / 16 * 16];
        Array.Copy(data, blok, data.Length);
        using (var aes = new AesManaged { KeySize = 256, Mode = CipherMode.ECB, Padding = PaddingMode.None, Key = CsuisGlobalsHex(Kod) })
            return Convert.ToBase64String(aes.CreateEncryptor().TransformFinalBlock(blok, 0, blok.Length));
    }

    static byte[] CsuisGlobalsHex(string hex) =>
        Enumerable.Range(0, hex.Length / 2).Select(i => Convert.ToByte(hex.Substring(i * 2, 2), 16)).ToArray();

    static string Balicek()
    {
        var dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
        Directory.CreateDirectory(dir);
        File.WriteAllText(Path.Combine(dir, "AESKEY_C.TXT"), Zasifruj(Enumerable.Range(100, 32).Select(i => (byte)i).ToArray()));
        File.WriteAllText(Path.Combine(dir, "LOGIN_C.TXT"), Zasifruj(Encoding.ASCII.GetBytes("ucetni01\r\n")));
        File.WriteAllText(Path.Combine(dir, "PASSWD_C.TXT"), Zasifruj(Encoding.ASCII.GetBytes("Heslo123\r\n")));
        foreach (var (soubor, text) in new[] { ("DTRANS_PWD.TXT", "d"), ("PAC_PWD.TXT", "p"), ("UJEID.TXT", "12345"), ("DATNAR.TXT", "1970-01-01"), ("JMEZO.TXT", "Jan"), ("PRIZO.TXT", "Novák") })
            File.WriteAllText(Path.Combine(dir, soubor), text);
        return dir;
    }

    [Fact]
    public void Personal_access_data_are_decoded_from_the_package()
    {
        var zo = new CsuisZodpovednaOsoba { sourceZipPath = Balicek(), osobniDekodovaciKod = Kod, password = "Nove1Heslo2", passwordConfirmed = "Nove1Heslo2" };

        Assert.True(zo.ProcessDecode(out var chyba), chyba);

        Assert.Equal("ucetni01", zo.LoginDecrypted);
        Assert.Equal("Heslo123", zo.PasswordDecrypted);
        Assert.False(string.IsNullOrEmpty(zo.Hash));
        Assert.Equal(5, zo.FilesToAddToPersonalCodesStorageZip.Count);
    }

    [Fact]
    public void Package_without_a_file_is_refused()
    {
        var dir = Balicek();
        File.Delete(Path.Combine(dir, "PASSWD_C.TXT"));
        var zo = new CsuisZodpovednaOsoba { sourceZipPath = dir, osobniDekodovaciKod = Kod, password = "Nove1Heslo2", passwordConfirmed = "Nove1Heslo2" };

        Assert.False(zo.ProcessDecode(out var chyba));
        Assert.Contains("PASSWD_C.TXT", chyba);
        Assert.Equal(string.Empty, zo.LoginDecrypted);
    }
}
