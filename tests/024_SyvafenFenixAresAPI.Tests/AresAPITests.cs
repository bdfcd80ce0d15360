using System;
using System.Configuration;
using System.IO;
using System.Net;
using System.Net.Sockets;
using AresStub;
using Syvafen.Fenix.AresAPI;
using Xunit;

// Run against the ARES stand-in in stubs/, started on a free port; the library's setting AresApiUrl
// points at it as a host's config file would.
public class AresAPITests : IDisposable
{
    private const string NotFound = "Chyba při volání ARES API: Vzdálený server vrátil chybu: (404) Nenalezeno. Na požadavek nebyla nalezena žádná data.";
    private readonly AresServer _server;
    private readonly AresAPI _api = new AresAPI();

    public AresAPITests()
    {
        _server = new AresServer(FreePort(), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ares.json"));
        SetAresApiUrl(_server.Url);
    }

    public void Dispose() => _server.Dispose();

    private static int FreePort()
    {
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        int port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        return port;
    }

    private static void SetAresApiUrl(string url)
    {
        Type settings = typeof(AresAPI).Assembly.GetType("Syvafen.Fenix.AresAPI.Properties.Settings");
        ((SettingsBase)settings.GetProperty("Default").GetValue(null))["AresApiUrl"] = url;
    }

    [Fact]
    public void GetByIco_Json_ReturnsTheRegistersJson()
    {
        string json = _api.GetByIco_Json("26185610", out string msgErr);

        Assert.Equal("", msgErr);
        Assert.StartsWith("{\"ico\":\"26185610\",\"obchodniJmeno\":\"Pekárna U Mlýna s.r.o.\"", json);
    }

    [Fact]
    public void GetByIco_EkonomickySubjekt_FillsTheObject()
    {
        EkonomickySubjekt s = _api.GetByIco_EkonomickySubjekt("26185610", out string msgErr);

        Assert.Equal("", msgErr);
        Assert.Equal("Pekárna U Mlýna s.r.o.", s.obchodniJmeno);
        Assert.Equal("CZ26185610", s.dic);
        Assert.Equal(new[] { "10710", "47240" }, s.czNace);
        Assert.Equal(37001, s.sidlo.psc);
        Assert.Equal("Mlýnská 12/4, 37001 České Budějovice", s.sidlo.textovaAdresa);
        Assert.Equal("37001 České Budějovice", s.adresaDorucovaci.radekAdresy2);
        Assert.Equal("AKTIVNI", s.seznamRegistraci.stavZdrojeDph);
    }

    [Fact]
    public void Post_SearchesByTradeName()
    {
        var filtr = new AresAPIFiltr { obchodniJmeno = "mlýna" };

        Assert.Contains("\"pocetCelkem\":1", _api.Post_Json(filtr, out string jsonErr));
        AresAPIOdpovedi odpovedi = _api.Post_AresAPIOdpovedi(filtr, out string msgErr);

        Assert.Equal("", jsonErr);
        Assert.Equal("", msgErr);
        Assert.Equal(1, odpovedi.pocetCelkem);
        Assert.Equal("26185610", odpovedi.GetItemEkonomickySubjekt(0).ico);
    }

    [Fact]
    public void Post_NothingFound_IsReportedAsNotFound()
    {
        var filtr = new AresAPIFiltr { obchodniJmeno = "nikdo takový" };

        _api.Post_Json(filtr, out string jsonErr);
        AresAPIOdpovedi odpovedi = _api.Post_AresAPIOdpovedi(filtr, out string msgErr);

        Assert.Equal(NotFound, jsonErr);
        Assert.Equal(NotFound, msgErr);
        Assert.Equal(0, odpovedi.pocetCelkem);
    }

    [Fact]
    public void Post_ErrorStatus_IsReportedInMsgErr()
    {
        SetAresApiUrl(_server.Url + "jinde/");

        Assert.Null(_api.Post_AresAPIOdpovedi(new AresAPIFiltr { obchodniJmeno = "mlýna" }, out string msgErr));

        Assert.StartsWith("Chyba při volání ARES API: ", msgErr);
        Assert.Contains("(404)", msgErr);
    }

    [Fact]
    public void GetByIcoRZP_ReturnsTheTradeLicenceRecords()
    {
        AresAPIOdpovediRZP rzp = _api.GetByIcoRZP_AresAPIOdpovediRZP("26185610", out string msgErr);

        Assert.Equal("", msgErr);
        Assert.Equal(1, rzp.GetZaznamyCount());
        ZaznamRZP zaznam = rzp.GetItemZaznamRZP(0);
        Assert.Equal("P", zaznam.typSubjektu);
        Assert.Equal(1, zaznam.GetAngazovaneOsobyCount());
        Assert.Equal("Novák", zaznam.GetItemAngazovanaOsobaRzp(0).prijmeni);
    }

    [Fact]
    public void BadIco_IsRefusedByTheRegister()
    {
        Assert.Equal("", _api.GetByIco_Json("123", out string jsonErr));
        Assert.Null(_api.GetByIco_EkonomickySubjekt("123", out string msgErr));

        Assert.StartsWith("Chyba při volání ARES API: ", jsonErr);
        Assert.Contains("(400)", jsonErr);
        Assert.Equal(NotFound, msgErr);
    }

    [Fact]
    public void UnknownIco_IsReportedAsNotFound()
    {
        Assert.Null(_api.GetByIco_EkonomickySubjekt("99999999", out string msgErr));
        Assert.Null(_api.GetByIcoRZP_AresAPIOdpovediRZP("00231401", out string rzpErr));

        Assert.Equal(NotFound, msgErr);
        Assert.StartsWith("Chyba při volání ARES API (registr RZP): ", rzpErr);
        Assert.Contains("(404)", rzpErr);
    }

    [Fact]
    public void Initialize_KeepsTheSystemsChoiceOfTlsProtocols()
    {
        ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault;

        _api.AresAPI_Initialize();

        Assert.Equal(SecurityProtocolType.SystemDefault, ServicePointManager.SecurityProtocol);
    }

    [Fact]
    public void UnreachableRegister_IsReportedInMsgErr()
    {
        SetAresApiUrl("http://127.0.0.1:" + FreePort() + "/");

        Assert.Equal("", _api.GetByIco_Json("26185610", out string msgErr));
        Assert.Null(_api.Post_AresAPIOdpovedi(new AresAPIFiltr { obchodniJmeno = "x" }, out string postErr));

        Assert.StartsWith("Chyba při volání ARES API: ", msgErr);
        Assert.DoesNotContain("(404)", msgErr);
        Assert.StartsWith("Chyba při volání ARES API: ", postErr);
    }
}
