using System;
using System.Runtime.Serialization;
using Microsoft.Win32;
using Syvafen.Fenix.Cuzk;
using Syvafen.Fenix.Cuzk.Data;
using Syvafen.Fenix.Cuzk.WSCzukCtiOS;
using Xunit;

// The rows of the imported blocks as INSERT statements for the rkn_* tables, the owner from the cadastre
// compared with the stored one, and the jobs that need the Fenix database (Mono has no OLE DB: they are
// followed up to the OLE DB call, which throws NotImplementedException here).
public class ImportTests
{
    [Fact]
    public void EachImportedBlockBecomesAnInsertIntoItsTable()
    {
        var db = new DBData();
        string sql;

        db.InsertPAR(new ParcelRecord { IdParc = 5, Idiskn = 700123, Katuze = 600016, ParType = "PKN" }, false, out sql);
        Assert.StartsWith("INSERT INTO rkn_parc (id_parc, id_iskn, katuze,", sql);
        Assert.Contains("VALUES(" + Environment.NewLine + "5,700123,600016,", sql);
        Assert.Contains(",'PKN','", sql);

        db.InsertBUD(new BuildingRecord { IdBudo = 6, IdIskn = 800200 }, false, out sql);
        Assert.StartsWith("INSERT INTO rkn_budo (id_budo, id_iskn,", sql);
        Assert.Contains("VALUES(" + Environment.NewLine + "6,800200,", sql);

        db.InsertTEL(new StructureRecord { IdTele = 7, IdIskn = 900300 }, false, out sql);
        Assert.StartsWith("INSERT INTO rkn_tele (id_tele, id_iskn,", sql);

        db.InsertOPSUB(new OperatingSubjectVfkRecord { Id = 8, IdIskn = "5001", OpSubType = "OFO", Jmeno = "Jan", Prijmeni = "Novák" }, false, out sql);
        Assert.StartsWith("INSERT INTO rkn_opsu (id_opsu, id_iskn, opsub_type,", sql);
        Assert.Contains("VALUES(" + Environment.NewLine + "8,'5001','OFO',", sql);
        Assert.Contains("'Jan'", sql);
        Assert.Contains("'Novák'", sql);

        db.InsertVLA(new OwnershipRecord { IdVlas = 9, IdIskn = 6001 }, false, out sql);
        Assert.StartsWith("INSERT INTO rkn_vlas (id_vlas, id_iskn,", sql);
    }

    [Fact]
    public void AnApostropheInANameStaysInsideItsSqlText()
    {
        var db = new DBData();
        string sql;

        db.InsertOPSUB(new OperatingSubjectVfkRecord { Id = 8, IdIskn = "5001", OpSubType = "OFO", Jmeno = "Sean", Prijmeni = "O'Neill" }, false, out sql);
        Assert.Contains(",'O''Neill',", sql);

        db.InsertOkresy(new CMOkresy { Id = 1, OkresKod = 3703, Nazev = "Jihlava 'Město'" }, false, out sql);
        Assert.Contains(",'Jihlava ''Město''','", sql);
    }

    // An owner as loaded from rkn_opsu (the constructor reads the database).
    private static OpSub StoredOwner(string jmeno, string prijmeni)
    {
        var owner = (OpSub)FormatterServices.GetUninitializedObject(typeof(OpSub));
        typeof(OpSub).GetField("fJmeno", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).SetValue(owner, jmeno);
        typeof(OpSub).GetField("fPrijmeni", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).SetValue(owner, prijmeni);
        typeof(OpSub).GetField("fStavTridy", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).SetValue(owner, 1); // EnClassState.NotModified
        return owner;
    }

    [Fact]
    public void TheOwnerTakesOverWhatTheCadastreHoldsDifferentlyAndOnlyThenIsSaved()
    {
        var detail = new OSDetailType { jmeno = "Jan", prijmeni = "Nováková", nazev = null };
        var fromCadastre = new OSType { Items = new object[] { "1001", detail } };

        OpSub same = StoredOwner("Jan", "Nováková");
        same.Porovnat(fromCadastre);
        same.Opravit(); // nothing changed: nothing is written

        OpSub changed = StoredOwner("Jan", "Novák");
        changed.Porovnat(fromCadastre);

        Assert.Equal("Jan", changed.Jmeno);
        Assert.Equal("Nováková", changed.Prijmeni);
        Assert.Null(changed.ObchNazev); // an empty value from the cadastre clears nothing
        Assert.IsType<NotImplementedException>(Record.Exception(() => changed.Opravit()).GetBaseException());
    }

    // the host's ODBC data source and its connect string
    private static string DefineDsn()
    {
        using (var key = Registry.CurrentUser.CreateSubKey(@"SOFTWARE\ODBC\ODBC.INI\FenixCuzk"))
        {
            key.SetValue("Server", "dbsrv");
            key.SetValue("Driver", "sqlncli11.dll");
        }
        return "DSN=FenixCuzk;DATABASE=Ucetnictvi;UID=fenix;PWD=pw";
    }

    [Fact]
    public void ImportAndOwnerLookupConnectThroughTheHostsOdbcConnect()
    {
        string gConnect = DefineDsn();

        Assert.Throws<NotImplementedException>(() => new CuzkVfk().Initialize(gConnect, "novak"));
        string message = "";
        Assert.Throws<NotImplementedException>(() => new CuzkWsdpCtios().Initialize(gConnect, "wsdp", "heslo", 1, "USP", "Kontrola vlastníků", true, "", "novak", "NOVAK", ref message));
        Assert.Equal("Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User Id=fenix;Password=pw;", KnihovnaCuzk.ConnString);
    }

    [Fact]
    public void StateImportOfACheckedFileEmptiesTheCadastreTablesFirst()
    {
        string file = VfkTests.WriteVfk(VfkTests.Header);
        System.IO.File.AppendAllText(file, "&BPAR;ID N30\r\n&DPAR;10\r\n&K\r\n");
        var vfk = new CuzkVfk();
        // the host initializes first; the connection check is the OLE DB call that fails here
        Assert.Throws<NotImplementedException>(() => vfk.Initialize(DefineDsn(), "novak"));
        vfk.CheckFile(file);
        string[] files = { file };

        // the first statement (DELETE FROM rkn_...) goes to the database
        Assert.Contains("OleDb is not implemented", Record.Exception(() => vfk.StateImport(ref files)).Message);
    }
}
