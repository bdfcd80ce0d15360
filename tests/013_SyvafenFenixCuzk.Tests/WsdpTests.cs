using System;
using System.IO;
using System.Linq;
using System.ServiceModel;
using Syvafen.Fenix.Cuzk;
using Xunit;

// The WSDP services (owners, code lists, service state) through the clients' configuration (App.config),
// which points them at the local stand-in on 127.0.0.1:18013.
public class WsdpTests : IDisposable
{
    private readonly WsdpServer _server = new WsdpServer(18013, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wsdp-data.xml"));

    public void Dispose() => _server.Dispose();

    [Fact]
    public void CodeListsAndServiceStateComeFromTheService()
    {
        var ciselnik = new CuzkWsdpCiselnik();
        ciselnik.Initialize("wsdp", "heslo");
        string message = "";

        Assert.Equal(new[] { "Správa majetku obce", "Daň z nemovitých věcí" }, ciselnik.SeznamUcelu().ucel.Select(u => u.nazev));
        Assert.Equal(2, ciselnik.SeznamUceluTestWSDP(ref message));
        Assert.Equal("INFORMACE|0|Požadavek zpracován", message);
        Assert.Equal("Služba je v provozu.", ciselnik.SeznamZprav().vysledek.Single().Value);

        var ciselnik29 = new CuzkWsdpCiselnik29();
        ciselnik29.Initialize("wsdp", "heslo");
        Assert.True(ciselnik29.StavSluzby(ref message));
        Assert.Contains("Verze služby:2.9.0", message);
    }

    [Fact]
    public void OwnerLookupAsksTheServiceThenReadsTheStoredOwner()
    {
        var ctios = new CuzkWsdpCtios();
        string message = "";
        // Initialize keeps the service's credentials, then fails at the database check (no OLE DB under Mono)
        Assert.Throws<NotImplementedException>(() => ctios.Initialize("DSN=FenixCuzk;DATABASE=Ucetnictvi;UID=fenix;PWD=pw", "wsdp", "heslo", 1, "USP", "Kontrola vlastníků", true, "", "novak", "NOVAK", ref message));
        string[] owners = { "P1001", "P9999" };

        // the owner known to the cadastre is compared with the one in rkn_opsu, which is read through OLE DB
        Assert.IsType<NotImplementedException>(Record.Exception(() => ctios.CtiVlastnika(ref owners)).GetBaseException());
        Assert.Equal(new[] { "/ctios http://katastr.cuzk.cz/ctios/ctios" }, _server.Requests);
    }

    [Fact]
    public void AServiceFaultReachesTheHost()
    {
        var ctios = new CuzkWsdpCtios();
        string message = "";
        Record.Exception(() => ctios.Initialize("DSN=FenixCuzk;DATABASE=Ucetnictvi;UID=fenix;PWD=pw", "wsdp", "heslo", 1, "USP", "Kontrola vlastníků", true, "", "novak", "NOVAK", ref message));
        string[] none = new string[0];

        var fault = Assert.Throws<FaultException>(() => ctios.CtiVlastnika(ref none));
        Assert.Equal("Požadavek neobsahuje žádný POSIdent", fault.Message);
    }
}
