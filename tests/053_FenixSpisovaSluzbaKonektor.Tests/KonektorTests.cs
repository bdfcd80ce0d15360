using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using ASOL.FenixAvaConnector.Contracts.AvaModels;
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using AvaServer;
using Fenix.SpisovaSluzba.Konektor;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.DbContexts;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Microsoft.EntityFrameworkCore;
using Microsoft.EntityFrameworkCore.Infrastructure;
using Microsoft.Win32;
using Newtonsoft.Json;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using Xunit;

/// <summary>
/// The connector's database on EF Core's in-memory provider (no SQL Server here).
/// </summary>
class PametovyKontext : KonektorDbContext
{
    readonly string nazev;
    public PametovyKontext(string nazev) : base("Server=none") { this.nazev = nazev; }
    protected override void OnConfiguring(DbContextOptionsBuilder optionsBuilder)
    {
        optionsBuilder.UseInMemoryDatabase(nazev);
        base.OnConfiguring(optionsBuilder);
    }
}

public class KonektorTests
{
    // The connector as the host has it after InitKonektor, with its database on the in-memory provider.
    static Konektor Konektor(KonektorDbContext db)
    {
        var konektor = new Konektor();
        typeof(Konektor).GetField("dbContext", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(konektor, db);
        return konektor;
    }

    static PametovyKontext NovaDb() => new PametovyKontext(Guid.NewGuid().ToString());

    static void PridejNastaveni(KonektorDbContext db, decimal ico, int zdrojId)
    {
        var majitel = new NastaveniMajitel { Ico = ico, Nazev = "Obec Test" };
        var aplikace = new NastaveniAplikace { PraceSeSpisem = (short)EnPraceSeSpisem.VlozitDoSpisu, TypDokumentuId = 7 };
        db.NastaveniMajitelu.Add(majitel);
        db.NastaveniAplikace.Add(aplikace);
        db.SaveChanges();
        db.NastaveniVlastnik.Add(new NastaveniVlastnik { NastaveniMajitelId = majitel.Id, NastaveniMajitel = majitel, NastaveniAppId = aplikace.Id, Uloha = EnUloha.DosleFaktury, ZdrojTyp = EnFenixZdrojTyp.TypProcesDokument, ZdrojId = zdrojId });
        db.SaveChanges();
    }

    [Fact]
    public void ApplicationSettingsAreFoundByHolderTaskAndSource()
    {
        using var db = NovaDb();
        PridejNastaveni(db, 12345678m, 3);

        var nastaveni = Extensions.VratNastaveniAplikace(db, "KDF", 12345678m, 3, "faktury", 10);

        Assert.NotNull(nastaveni);
        Assert.Equal(7, nastaveni.TypDokumentuId);
        Assert.Equal("Vložit do spisu", nastaveni.PraceSeSpisemNazev);
        Assert.Null(Extensions.VratNastaveniAplikace(db, "KDF", 12345678m, 4, "faktury", 10));
        Assert.Null(Extensions.VratNastaveniAplikace(db, "KDF", 87654321m, 3, "faktury", 10));
        Assert.Throws<Exception>(() => Extensions.VratNastaveniAplikace(db, "KDF", 12345678m, 3, "faktury", 0));
    }

    [Fact]
    public void SettingsStatusCarriesTheParametersOrSaysWhatIsMissing()
    {
        using var db = NovaDb();
        PridejNastaveni(db, 12345678m, 3);
        var konektor = Konektor(db);

        var method = typeof(Konektor).GetMethod("NastaveniStatus", BindingFlags.NonPublic | BindingFlags.Instance);
        var ok = (VysledekStatus)method.Invoke(konektor, new object[] { "KDF", 12345678m, 3, "faktury", 10 });
        var chybi = (VysledekStatus)method.Invoke(konektor, new object[] { "KDF", 12345678m, 9, "faktury", 10 });

        Assert.Equal(EnStatus.OK, ok.Status);
        Assert.Equal(7, ok.NastaveniESSSParametry.TypDokumentuId);
        Assert.Equal((short)EnPraceSeSpisem.VlozitDoSpisu, ok.NastaveniESSSParametry.PraceSeSpisem);
        Assert.Equal(EnStatus.ERROR, chybi.Status);
    }

    [Fact]
    public void CaseFileOfThePlatformIsMatchedOnAllFourFields()
    {
        using var db = NovaDb();
        db.EssSpis.Add(new EssSpis { Nazev = "Stavba", EssSpisovaZnacka = "SZ-1/2024", EssHodnotaId = "F-9", EssZdrojId = 4 });
        db.SaveChanges();
        var detail = new FolderModelDetail { Name = "Stavba", FolderNumber = "SZ-1/2024", SourceFolderId = "F-9", ApplicationSourceId = 4 };

        Assert.NotNull(FenixRepository.GetEssSpisFromFolderDetail(db, detail));
        detail.Name = "Jiný";
        Assert.Null(FenixRepository.GetEssSpisFromFolderDetail(db, detail));
    }

    [Fact]
    public void IncomingDocumentIsFoundAndTakenOverOnlyInItsState()
    {
        using var db = NovaDb();
        db.EssDokument.Add(new EssDokument { Id = 5, IcoMajitele = 1m, EssSmer = EnEssDokumentSmer.Prichozi, FenixStav = EnFenixDokumentStav.Novy, Nazev = "Faktura", EssCisloJednaciId = "CJ-5" });
        db.EssDokument.Add(new EssDokument { Id = 6, IcoMajitele = 1m, EssSmer = EnEssDokumentSmer.Out, EssStav = sStavDokumentu.Valid, FenixStav = EnFenixDokumentStav.NovaVazba, EssCisloJednaciId = "CJ-6" });
        db.SaveChanges();
        var konektor = Konektor(db);

        var dosly = konektor.GetDocument(1m);
        Assert.Equal(EnStatus.OK, dosly.Status);
        Assert.Equal(5, dosly.EssDokumentId);
        Assert.Equal(EnStatus.ERROR, konektor.GetDocument(2m).Status);

        var spatneCj = konektor.NastavDosleDokumenty(new DoslaPostaParametry { Aplname = "KDF", EssDokument = 6, FenixDokumentId = 77, EssCisloJednaciId = "CJ-X" });
        Assert.Equal(EnStatus.ERROR, spatneCj.Status);
        var prevzato = konektor.NastavDosleDokumenty(new DoslaPostaParametry { Aplname = "KDF", EssDokument = 6, FenixDokumentId = 77, EssCisloJednaciId = "CJ-6" });
        Assert.Equal(EnStatus.OK, prevzato.Status);
        var ulozeny = konektor.GetDocumentData(new DoslaPostaParametry { EssDokument = 6 });
        Assert.Equal("CJ-6", ulozeny.EssCisloJednaciId);
        Assert.Equal(EnFenixDokumentStav.PrijmutoESS, FenixRepository.GetEssDokumentDleId(db, 6).FenixStav);
        Assert.Equal(77, FenixRepository.GetEssDokumentDleId(db, 6).FenixDokumentId);
        db.EssDokument.Add(new EssDokument { Id = 7, FenixUloha = AplnameConvertor.GetUloha("KDF"), FenixDokumentZdroj = "kdf_a", FenixDokumentId = 88, IcoMajitele = 1m });
        db.EssDokument.Add(new EssDokument { Id = 8, FenixUloha = AplnameConvertor.GetUloha("KDF"), FenixDokumentZdroj = "kdf_b", FenixDokumentId = 88, IcoMajitele = 1m });
        db.SaveChanges();
        Assert.Equal(7, konektor.GetDocumentData(new DoslaPostaParametry { Aplname = "KDF", FenixDokumentZdroj = "kdf_a", FenixDokumentId = 88 }).EssDokumentId);
    }

    [Fact]
    public void EachContextKeepsTheDatabaseItWasMadeFor()
    {
        using var staging = new KonektorDbContext("Data Source=sql.local;Initial Catalog=staging");
        using var vystup = new KonektorDbContext("Data Source=sql.local;Initial Catalog=vystup");

        // The connection string that each context configured for itself (SqlClient does not open under Mono).
        static string Spojeni(DbContext db) => db.GetService<IDbContextOptions>().Extensions.OfType<RelationalOptionsExtension>().Single().ConnectionString;
        Assert.Contains("Initial Catalog=staging", Spojeni(staging));
        Assert.Contains("Initial Catalog=vystup", Spojeni(vystup));
    }

    static AvaConfiguration Konfigurace(string url, string secret) => new AvaConfiguration
    {
        Configuration = JsonConvert.SerializeObject(new AvaConfigurationModel { AvaBaseUrl = url, AgentBaseUrl = url, ClientId = "fenix", ClientSecret = secret, TenantId = "t1", HttpTimeout = 10 })
    };

    static int VolnyPort()
    {
        var listener = new System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0);
        listener.Start();
        int port = ((System.Net.IPEndPoint)listener.LocalEndpoint).Port;
        listener.Stop();
        return port;
    }

    [Fact]
    public void PlatformJobsStayBehindTheOnlineLicenceCheck()
    {
        using var server = new AvaPlatformServer(VolnyPort(), "fenix", "tajne", "t1");
        server.Start();
        using var db = NovaDb();
        var konektor = Konektor(db);
        string chyba = "";

        Assert.False(konektor.IsAvaAvailable(ref chyba));
        Assert.Equal("Chybí licence pro aplikaci IntegratoreSSL", chyba);

        db.AvaKonfigurace.Add(Konfigurace(server.BaseUrl, "tajne"));
        db.SaveChanges();
        Assert.Equal(server.BaseUrl, konektor.GetAvaBaseUrl());
        Assert.False(konektor.IsAvaAvailable(ref chyba));
        Assert.Equal("Nemáte aktivovanou licenci pro integraci s AVA.", chyba);

        var publikace = konektor.PublishOrganizationsByIdEkoSub(15);
        Assert.Equal(EnStatus.ERROR, publikace.Status);
        Assert.Equal("Nemáte aktivovanou licenci pro integraci s AVA.", publikace.Zprava);
    }

    [Fact]
    public void SignInFailuresAreReportedInCzech()
    {
        using var server = new AvaPlatformServer(VolnyPort(), "fenix", "tajne", "t1");
        server.Start();
        using var db = NovaDb();
        db.AvaKonfigurace.Add(Konfigurace(server.BaseUrl, "spatne"));
        db.SaveChanges();
        string chyba = "";

        Assert.False(Konektor(db).IsAvaAvailable(ref chyba));
        Assert.StartsWith("Nepodařilo se získat přihlašovací token. Chyba: Unauthorized.", chyba);

        db.AvaKonfigurace.RemoveRange(db.AvaKonfigurace);
        db.AvaKonfigurace.Add(Konfigurace(server.BaseUrl + "jinde/", "tajne"));
        db.SaveChanges();
        Assert.False(Konektor(db).IsAvaAvailable(ref chyba));
        Assert.Equal("Nepodařilo se získat URL endpointu pro přihlášení k AVA.", chyba);
    }

    [Fact]
    public void PlatformErrorBodyIsTurnedIntoItsException()
    {
        var response = new System.Net.Http.HttpResponseMessage((System.Net.HttpStatusCode)422);
        string telo = JsonConvert.SerializeObject(new { ExceptionType = "ASOL.FenixAvaConnector.Contracts.Exceptions.DocumentNotFoundException", Error = "Dokument 5 neexistuje" });

        var (typ, instance, zprava) = Extensions.ApiExceptionHelper.GetExceptionFromResponse(new Pathoschild.Http.Client.ApiException(response, telo));

        Assert.Equal(typeof(ASOL.FenixAvaConnector.Contracts.Exceptions.DocumentNotFoundException), typ);
        Assert.Equal("Dokument 5 neexistuje", ((Exception)instance).Message);
        Assert.Equal("Dokument 5 neexistuje", zprava);
        Assert.Throws<InvalidOperationException>(() => Extensions.ApiExceptionHelper.GetExceptionFromResponse(new Pathoschild.Http.Client.ApiException(response, "{\"Error\":\"x\"}")));
        Assert.Throws<InvalidOperationException>(() => Extensions.ApiExceptionHelper.GetExceptionFromResponse(new Pathoschild.Http.Client.ApiException(response, "{\"ExceptionType\":\"Neni.Takovy\",\"Error\":\"x\"}")));
    }

    [Fact]
    public void FileOpenInARunningEditorIsReadBackWhenTheEditorLetsItGo()
    {
        // The program started for the file ends at once; an editor that was already running (here the test) keeps the file open until it saves it.
        string soubor = Path.Combine(Path.GetTempPath(), "dopis" + Guid.NewGuid().ToString("N") + ".sh");
        File.WriteAllText(soubor, "#!/bin/sh\nexit 0\n");
        Process.Start("chmod", "+x " + soubor).WaitForExit();
        var editor = new FileStream(soubor, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
        var ulozeni = Task.Run(() => { Thread.Sleep(1000); File.WriteAllText(soubor, "upraveny"); editor.Dispose(); });

        Assert.Equal("upraveny", Encoding.ASCII.GetString(Extensions.OpenAndWaitForFileEdit(soubor)));
        ulozeni.Wait();
        File.Delete(soubor);
    }

    [Fact]
    public void HostOdbcConnectStringTakesTheServerOfItsDataSource()
    {
        string dsn = "FenixTest" + Guid.NewGuid().ToString("N").Substring(0, 8);
        using (var key = Registry.CurrentUser.CreateSubKey(@"SOFTWARE\ODBC\ODBC.INI\" + dsn))
        {
            key.SetValue("Driver", "/usr/lib/sqlncli.so");
            key.SetValue("Server", "sql.local");
        }
        try
        {
            var info = ConnectionStringHelper.GetNetConstrFromDsnConnect("DSN=" + dsn + ";DATABASE=fenix;UID=fx;PWD=heslo");
            Assert.Equal("sql.local", info.DataSource);
            Assert.Equal("fenix", info.InitialCatalog);
            Assert.Equal("fx", info.UserId);
            Assert.Equal("heslo", info.Password);
            Assert.Throws<ArgumentNullException>(() => ConnectionStringHelper.GetNetConstrFromDsnConnect("DATABASE=fenix"));
        }
        finally
        {
            Registry.CurrentUser.DeleteSubKeyTree(@"SOFTWARE\ODBC\ODBC.INI\" + dsn);
        }
    }
}
