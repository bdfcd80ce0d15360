using System;
using System.Collections;
using System.Linq;
using System.Resources;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Xunit;

// The client's windows and pages need WPF, which Mono does not have; these tests run the plain classes behind
// them, which load no WPF type: the time picker's bounds (access lock window), the trace text of failed
// connection tests and the navigation tree's icons.
public class ClientTests
{
    [Fact]
    public void TimeValuesAreKeptWithinTheirBounds()
    {
        Assert.Equal(23, MathUtil.ValidateNumber("99", 0, 23));
        Assert.Equal(0, MathUtil.ValidateNumber(-5, 0, 59));
        // Unparsable text becomes 0 without clamping.
        Assert.Equal(0, MathUtil.ValidateNumber("abc", 5, 10));
        Assert.Equal(59, MathUtil.IncrementDecrementNumber("59", 0, 59, true));
        Assert.Equal(0, MathUtil.IncrementDecrementNumber("0", 0, 59, false));
        Assert.Equal(13, MathUtil.IncrementDecrementNumber("12", 0, 23, true));
        // With the minimum above the maximum the maximum wins.
        Assert.Equal(3, MathUtil.ValidateNumber(7, 5, 3));
    }

    [Fact]
    public void TraceTextLosesDiacritics()
    {
        Assert.Equal("Test pripojeni k db Fenix .NET: Prihlaseni selhalo", Common.RemoveDiacritism("Test připojení k db Fenix .NET: Přihlášení selhalo"));
    }

    [Fact]
    public void NavigationIconsAreBuiltIntoTheProgram()
    {
        var assembly = typeof(Common).Assembly;
        string[] keys;
        using (var reader = new ResourceReader(assembly.GetManifestResourceStream("Syvafen.IDM.Client.g.resources")))
            keys = reader.Cast<DictionaryEntry>().Select(entry => (string)entry.Key).ToArray();

        foreach (enIkona16 ikona in Enum.GetValues(typeof(enIkona16)))
        {
            string cesta = Common.DejCestuKIkone16(ikona);
            string klic = cesta.Substring(cesta.IndexOf("component/", StringComparison.Ordinal) + "component/".Length).ToLowerInvariant();
            Assert.Contains(klic, keys);
        }
    }
}
