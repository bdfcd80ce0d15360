using System;
using System.IO;
using System.Linq;
using System.Web.Services.Protocols;
using RorService;
using Syvafen.IDM.ConfigEditorUtil;
using Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor;
using Xunit;

// The editor's own classes behind the windows (RorOrganizace, ucSqlSettings, ucTaskRorScheduler) report through
// WPF message boxes, so Mono cannot compile them (PresentationFramework is not there): these tests run the SOAP
// calls they make through the editor's ROR client, and the ERP connection check, which load no WPF type.
public class RorTests
{
    static int VolnyPort()
    {
        var listener = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0);
        listener.Start();
        int port = ((System.Net.IPEndPoint)listener.LocalEndpoint).Port;
        listener.Stop();
        return port;
    }

    static RorSoapServer Server(out string store)
    {
        store = Path.GetTempFileName();
        File.Delete(store);
        var server = new RorSoapServer(VolnyPort(), store, "neco", "neco_pwd");
        server.Start();
        return server;
    }

    static T Prihlasit<T>(T request) where T : RorRequest
    {
        request.USER_NAME = "neco";
        request.USER_PWD = "neco_pwd";
        return request;
    }

    [Fact]
    public void OrganisationIsAddedListedChangedAndDeletedThroughTheWebService()
    {
        using var server = Server(out _);
        var ror = new ROR { Url = server.Url };

        Assert.Equal("0", ror.TestConnection(Prihlasit(new TestConnection())).Result.ERROR_CODE);
        var adresa = new GetOrganizationsResponseOrganizationAddress { Ulice = "Hlavní", Obec = "Brno", PSC = "60200" };
        var cfg = new GetOrganizationsResponseOrganizationCFG { ZalozkaName = "Rozpočet", Color = new[] { "#ff0000", "#00ff00" } };
        var pridano = ror.AddOrganization(Prihlasit(new AddOrganization { Organization = new AddOrganizationOrganization { Ic = "00123456", Name = "Obec", IdOrganization = "0", PublishFlg = "1", Address = new[] { adresa }, CFG = new[] { cfg } } }));
        Assert.Equal("0", pridano.Result.ERROR_CODE);

        var seznam = ror.GetOrganizations(Prihlasit(new GetOrganizations { IdsArr = new[] { pridano.OrganizationId } }));
        var org = Assert.Single(seznam.OrganizationsArr);
        Assert.Equal("Obec", org.Name);
        Assert.Equal("Brno", org.Address[0].Obec);
        Assert.Equal(new[] { "#ff0000", "#00ff00" }, org.CFG[0].Color);

        var zmena = ror.SetOrganization(Prihlasit(new SetOrganization { Organization = new SetOrganizationOrganization { Id = org.Id, Ic = org.Ic, Name = "Město", PublishFlg = "0", Address = org.Address, CFG = org.CFG } }));
        Assert.Equal("0", zmena.Result.ERROR_CODE);
        Assert.Equal("Město", ror.GetOrganizations(Prihlasit(new GetOrganizations())).OrganizationsArr.Single().Name);

        Assert.Equal("0", ror.DelOrganization(Prihlasit(new DelOrganization { Id = org.Id })).Result.ERROR_CODE);
        Assert.Equal("1", ror.DelOrganization(Prihlasit(new DelOrganization { Id = org.Id })).Result.ERROR_CODE);
        Assert.Empty(ror.GetOrganizations(Prihlasit(new GetOrganizations())).OrganizationsArr ?? new GetOrganizationsResponseOrganization[0]);
    }

    [Fact]
    public void LogoTravelsAsBytesAndUnknownOrganisationHasNone()
    {
        using var server = Server(out _);
        var ror = new ROR { Url = server.Url };
        string id = ror.AddOrganization(Prihlasit(new AddOrganization { Organization = new AddOrganizationOrganization { Ic = "1", Name = "A" } })).OrganizationId;

        Assert.Equal("0", ror.SetLogo(Prihlasit(new SetLogo { Id = id, LogoImg = System.Text.Encoding.UTF8.GetBytes("iVBORw0KGgo=") })).Result.ERROR_CODE);
        var logo = ror.GetLogo(Prihlasit(new GetLogo { Id = id }));
        Assert.Equal("iVBORw0KGgo=", System.Text.Encoding.UTF8.GetString(logo.LogoImg));
        Assert.Equal("1", ror.GetLogo(Prihlasit(new GetLogo { Id = "999" })).Result.ERROR_CODE);
    }

    [Fact]
    public void WrongCredentialsOrAddressFailAsTheEditorExpects()
    {
        using var server = Server(out _);
        Assert.Throws<SoapException>(() => new ROR { Url = server.Url }.TestConnection(new TestConnection { USER_NAME = "x", USER_PWD = "y" }));
        Assert.Throws<System.Net.WebException>(() => new ROR { Url = "http://127.0.0.1:" + VolnyPort() + "/ROR.asmx" }.TestConnection(Prihlasit(new TestConnection())));
    }

    [Fact]
    public void ErpConnectionCheckReportsWhyItFailed()
    {
        string chyba = "";
        Assert.False(new HegConnection { AppServer = "" }.VerifyHeGConnect(ref chyba));
        Assert.NotEqual("", chyba);

        var heg = new HegConnection { AppServer = "http://127.0.0.1:1/ServiceGate", Login = "u", Password = "p", DbProfil = "db" };
        Assert.False(heg.VerifyHeGConnect(ref chyba));
        Assert.Contains("není k dispozici", chyba);
        Assert.Equal("db", heg.LogonInfo.DbProfile);
    }
}
