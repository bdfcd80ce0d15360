using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using Microsoft.Win32;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Xunit;

// The launcher's windows need WPF, which Mono does not have; these tests run the logic behind them (version
// checks, client install configuration, machine settings), whose classes load no WPF type. The launcher's
// internal classes are reached by reflection.
public class SpoustecTests
{
    static readonly Assembly Spoustec = typeof(Globals).Assembly;

    static object Vytvor(string typ, params object[] args) =>
        Activator.CreateInstance(Spoustec.GetType("Syvafen.Fenix.SpolecnySpoustec." + typ, true), BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, args, null);

    static object Volej(object instance, string metoda, params object[] args) =>
        instance.GetType().GetMethod(metoda, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic).Invoke(instance, args);

    static object VolejStaticky(string typ, string metoda, params object[] args) =>
        Spoustec.GetType("Syvafen.Fenix.SpolecnySpoustec." + typ, true).GetMethod(metoda, BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic).Invoke(null, args);

    static void Verze(params int[] cisla)
    {
        var seznam = new List<CisloVerzeDbFenix>();
        foreach (int cislo in cisla)
            seznam.Add(new CisloVerzeDbFenix { CisloVerze = cislo });
        Globals.Instance.CisloVerzeDatabazeFenix = seznam;
    }

    [Fact]
    public void DatabaseMustBeInTheLaunchersVersionOrOneStepAhead()
    {
        var launcher = new Version(14, 2, 0, 822);

        Verze(1402822);
        Assert.True((bool)Volej(Vytvor("Models.Installation.DbVersionChecker", launcher), "IsDbInActualVersion", false));
        Verze(1401990);
        Assert.False((bool)Volej(Vytvor("Models.Installation.DbVersionChecker", launcher), "IsDbInActualVersion", false));

        Verze(1402900, 1403001);
        var checker = Vytvor("Models.Installation.DbVersionChecker", launcher);
        Assert.False((bool)Volej(checker, "IsDbInActualVersion", false));
        Assert.True((bool)Volej(checker, "IsDbInActualOrNextVersion", false));
        Verze(1402900, 1403001, 1404001);
        Assert.False((bool)Volej(Vytvor("Models.Installation.DbVersionChecker", launcher), "IsDbInActualOrNextVersion", false));
    }

    [Fact]
    public void ClientInstallConfigurationIsReadFromTheInstallFolder()
    {
        string slozka = Path.Combine(Path.GetTempPath(), "spoustec" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(Path.Combine(slozka, "BIN", "NET"));
        Globals.InstalledProductTargetPathFenix = slozka;
        var konfigurace = Vytvor("Configuration.ClientInstallConfiguration");
        Assert.True((bool)Volej(konfigurace, "ReadConfig"));

        File.WriteAllText(Path.Combine(slozka, "BIN", "NET", "Syvafen.Fenix.UpdateService.Client.config"),
            "<ClientInstallConfig><PackageBIN link=\"\\\\srv\\bin.msi\" ProductVersion=\"14.2\" PatchNumber=\"7\" />" +
            "<NewVersion path=\"\\\\srv\\fenix.msi\" ProductVersion=\"14.3\" PatchNumber=\"1\" />" +
            "<DBConnects><DBConnect ConnectString=\"DSN=fenix\" DbLogin=\"fx\" /></DBConnects></ClientInstallConfig>");
        Assert.True((bool)Volej(konfigurace, "ReadConfig"));
        dynamic obsah = konfigurace.GetType().GetProperty("Configuration").GetValue(konfigurace);
        Assert.Equal(@"\\srv\bin.msi", (string)obsah.PackageBIN.link);
        Assert.Equal("7", (string)obsah.PackageBIN.PatchNumber);
        Assert.Equal("14.3", (string)obsah.NewVersion.ProductVersion);
        Assert.Equal("fx", (string)obsah.DBConnects[0].DbLogin);

        File.WriteAllText(Path.Combine(slozka, "BIN", "NET", "Syvafen.Fenix.UpdateService.Client.config"), "<ClientInstallConfig>");
        Assert.False((bool)Volej(konfigurace, "ReadConfig"));
    }

    [Fact]
    public void UpdateServiceSettingsAreReadWhereTheUpdateServiceWritesThem()
    {
        string klic = Environment.Is64BitOperatingSystem ? @"SOFTWARE\WOW6432Node\VELTETRA\Fenix\INSTALACE\UpdateService" : @"SOFTWARE\VELTETRA\Fenix\INSTALACE\UpdateService";
        using (var key = Registry.LocalMachine.CreateSubKey(klic))
        {
            key.SetValue("TestMode", "1");
            key.SetValue("LastClientBINPackage", "14.2.0.7");
        }
        try
        {
            Settings.ReadLocalMachineInstallSettings();
            Assert.True(Settings.LocalMachineInstallSettings.UpdateServiceSettings.TestMode);
            Assert.Equal("14.2.0.7", Settings.LocalMachineInstallSettings.UpdateServiceSettings.LastClientBINPackage);
        }
        finally
        {
            Registry.LocalMachine.DeleteSubKeyTree(klic);
        }
        Settings.ReadLocalMachineInstallSettings();
        Assert.False(Settings.LocalMachineInstallSettings.UpdateServiceSettings.TestMode);
    }

    [Fact]
    public void StoredPasswordsTravelAsLengthPrefixedHex()
    {
        string hex = (string)VolejStaticky("Configuration.ConfigurationManager", "ConvertToHexPwd", "Heslo1");
        Assert.Equal("12486573" + "6C6F31", hex);
        Assert.Equal("Heslo1", (string)VolejStaticky("Configuration.ConfigurationManager", "ConvertFromHexPwd", hex));
        Assert.Equal("", (string)VolejStaticky("Configuration.ConfigurationManager", "ConvertFromHexPwd", ""));
    }

    [Fact]
    public void PasswordIsMaskedInTheLoggedConnectionStringAlsoAsTheFirstKey()
    {
        Assert.Equal("Password=*****;Server=srv", (string)VolejStaticky("Models.Shared.LoggingSupport", "GetConnStringForLog", "Password=tajne;Server=srv", "password"));
    }
}
