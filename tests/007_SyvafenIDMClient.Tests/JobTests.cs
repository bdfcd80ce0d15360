using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.ServiceModel;
using System.Xml.Linq;
using Microsoft.Win32;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.IDM;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.SpolecneKlient.Starter;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector;
using Syvafen.ORS.Business;
using Xunit;
using CoreDataException = Syvafen.Core.Exceptions.DataException;
using Aplikace = Syvafen.IDM.Business.Aplikace;
using Certifikat = Syvafen.IDM.Business.Certifikat;
using Crypto = Syvafen.Core.Data.Crypto;

// The client's jobs, followed from the window into the plain logic it calls with the window's own
// arguments. The windows and pages themselves are WPF types, which Mono cannot load. Mono has no OLE DB
// either: a job that goes on to the database is followed up to that call (NotImplementedException).
public class JobTests : IDisposable
{
    // A signed-in employee who holds only the listed function rights.
    private class GrantedSession : Session
    {
        private readonly int[] _granted;
        private readonly Zamestnanec _zamestnanec = new Zamestnanec { IdZamestnanec = 7, Login = "novak", Heslo = "tajne" };
        public GrantedSession(params int[] granted) { _granted = granted; }
        public override IZamestnanec PrihlasenyZamestnanec => _zamestnanec;
        public override bool PrihlasenDomenove { get => false; set { } }
        public override bool JeOpravnenProFunkci(int fceKod) => Array.IndexOf(_granted, fceKod) >= 0;
        public override void Odhlasit() { }
    }

    public void Dispose()
    {
        if (Instance.ActiveSession != null)
            Instance.DestroySession();
    }

    // The job got as far as the database: somewhere in the exception chain is Mono's missing OLE DB.
    private static void EndsAtOleDb(Action job)
    {
        Exception ex = Record.Exception(job);
        Assert.NotNull(ex);
        while (!(ex is NotImplementedException) && ex.InnerException != null)
            ex = ex.InnerException;
        Assert.IsType<NotImplementedException>(ex);
    }

    private static string Refusal(Action job)
    {
        Exception ex = Assert.ThrowsAny<Exception>(job);
        return (ex.InnerException ?? ex).Message;
    }

    private static T Create<T>(string typeName)
    {
        return (T)Activator.CreateInstance(typeof(Syvafen.IDM.Client.Business.Common).Assembly.GetType(typeName, true), true);
    }

    private static DataRow Row(params (string Name, object Value)[] columns)
    {
        DataTable table = new DataTable();
        foreach (var column in columns)
            table.Columns.Add(column.Name, column.Value == DBNull.Value ? typeof(object) : column.Value.GetType());
        return table.Rows.Add(columns.Select(c => c.Value).ToArray());
    }

    private static string[] ReportFields(string report, string dataSet)
    {
        XDocument rdlc;
        using (Stream stream = typeof(Syvafen.IDM.Client.Business.Common).Assembly.GetManifestResourceStream(report))
            rdlc = XDocument.Load(stream);
        XElement set = rdlc.Descendants().Single(e => e.Name.LocalName == "DataSet" && (string)e.Attribute("Name") == dataSet);
        return set.Descendants().Where(e => e.Name.LocalName == "DataField").Select(e => e.Value).ToArray();
    }

    // App.OnStartup: the launcher's "-px <session file>" names the ODBC source and both logins; the DSN gives
    // server and database, which App writes with the database login into the config the login then uses.
    [Fact]
    public void QuietStartTakesTheLaunchersSessionAndWritesTheFenixConnectionIntoTheConfig()
    {
        using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"SOFTWARE\ODBC\ODBC.INI\IdmKlient"))
        {
            key.SetValue("Server", @"dbsrv\FENIX");
            key.SetValue("Database", "Ucetnictvi");
            key.SetValue("Driver", "SQLSRV32.dll");
        }
        string session = Path.GetTempFileName();
        string dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "idm-client-" + Guid.NewGuid().ToString("N"))).FullName;
        string config = Path.Combine(dir, "Syvafen.Core.dll.config");
        File.Copy(typeof(Config).Assembly.Location, Path.Combine(dir, "Syvafen.Core.dll"));
        File.Copy(new SQLConfig(SQLConfig.enUloziste.Databaze).ConfigFileName, config);
        try
        {
            File.WriteAllText(session, StringToHexaConvertor.TextToHexa("IdmKlient;fenixdb;dbheslo;novak;tajne") + "\r\n");
            string[] args = { "-px", session };
            CommandLine.SetProcessArguments(new ReadOnlyCollection<string>(new[] { args[0], args[1] }));

            Assert.True(QuietConnectionArguments.SessionExists());
            QuietConnectionArguments qArgs = new QuietConnectionArguments();
            qArgs.Parse(QuietConnectionArguments.ReadCurrentSessionData());
            OdbcSettingsReader dsnSettings = new OdbcSettingsReader();
            dsnSettings.ReadSettings(qArgs.OdbcDataSource);
            bool jeOracle = dsnSettings.Provider.ToString().ToLower().IndexOf("oracle") >= 0;
            Assert.False(jeOracle);
            Assert.Equal(("novak", "tajne"), (qArgs.UserName, qArgs.UserPassword));

            new SQLConfig(SQLConfig.enUloziste.Databaze, new Config(config))
            {
                TypDatabaze = enDatabaze.MSSQL,
                Server = dsnSettings.Server,
                Database = dsnSettings.DatabaseName,
                Login = qArgs.DatabaseLogin,
                Password = qArgs.DatabaseLoginPassword
            }.Ulozit();
            Assert.Equal(@"Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=dbsrv\FENIX;Initial Catalog=Ucetnictvi;User ID=fenixdb;Password=dbheslo",
                new SQLConfig(SQLConfig.enUloziste.Databaze, new Config(config)).GetConnectStringFile2DB());

            // Without the user's password there is no quiet login: App offers the login window instead.
            File.WriteAllText(session, StringToHexaConvertor.TextToHexa("IdmKlient;fenixdb;dbheslo;novak") + "\r\n");
            QuietConnectionArguments incomplete = new QuietConnectionArguments();
            incomplete.Parse(QuietConnectionArguments.ReadCurrentSessionData());
            Assert.True(string.IsNullOrEmpty(incomplete.UserPassword));
        }
        finally
        {
            CommandLine.SetProcessArguments(null);
            File.Delete(session);
            Directory.Delete(dir, true);
        }
    }

    // Navigation tree: each active OVM row becomes an OVM node (its caption is the name); the node's AIS
    // list is read only for a loaded OVM.
    [Fact]
    public void OvmNodesAreBuiltFromTheActiveOvmRows()
    {
        OVM ovm = new OVM(Row(("id_ovm", 3), ("kod", "00231401"), ("nazev", "Město Lhota"), ("platnost_od", new DateTime(2020, 1, 1)),
            ("platnost_do", new DateTime(2099, 12, 31)), ("duvod_od", "zřízení"), ("duvod_do", DBNull.Value)));

        Assert.Equal((3, "00231401", "Město Lhota"), (ovm.IdOVM, ovm.KodOVM, ovm.ToString()));
        Assert.True(ovm.Exists());
        Assert.Null(new OVM().GetOvmActiveAisList());
        EndsAtOleDb(() => ovm.GetOvmActiveAisList());
        EndsAtOleDb(() => new OvmData().FindActiveOvm());
    }

    // AIS nodes under an OVM: the row's flags and validity, and the certificate lookup for HELIOS VIEW.
    [Fact]
    public void AisNodesAreBuiltFromTheirRowsAndTheirCertificateIsLookedUp()
    {
        Ais ais = new Ais(Row(("id_ais", 11), ("id_ovm", 3), ("kod_ais", 1024), ("nazev", "HELIOS VIEW"), ("je_pouzivat_lu_rob", true),
            ("je_pouzivat_lu_ros", false), ("je_pouzivat_lu_ruian", true), ("pouzivat_spravu_agend", DBNull.Value), ("pouzivat_interni_role", true),
            ("platnost_od", new DateTime(2020, 1, 1)), ("platnost_do", new DateTime(2099, 12, 31)), ("duvod_od", ""), ("duvod_do", "")));

        Assert.Equal((11, 3, 1024, "HELIOS VIEW"), (ais.IdAis, ais.IdOvm, ais.KodAis, ais.ToString()));
        Assert.Equal((true, false, true), (ais.PouzivatLokalniUlozisteRob, ais.PouzivatLokalniUlozisteRos, ais.PouzivatLokalniUlozisteRuian));
        Assert.False(ais.IsAccessAgendaControlled);
        Assert.True(ais.IsAccessApplicationControlled);
        EndsAtOleDb(() => new Certifikat().DejCertifikatAisu(ais.IdAis));
    }

    // ucZakonnyLog / ucLogProvozni: the legal log of an OVM (all its AIS), the operational log of one AIS.
    [Fact]
    public void LogsAreQueriedForTheOvmOrTheAisAndTheOperationalLogNeedsAnAis()
    {
        int pocet = 0;
        EndsAtOleDb(() => new LogZakonnyData().FindAllLogsInAis(ref pocet, 3, 0, 0, null, null));
        EndsAtOleDb(() => new LogProvozniData().FindAllLogsInAis(ref pocet, 11, 0, new DateTime(2024, 1, 1), null, enTypUdalosti.Null, enISZROdpovedStatus.Null));
        Assert.Throws<ArgumentNullException>(() => new LogProvozniData().FindAllLogsInAis(ref pocet, 0, 0, null, null, enTypUdalosti.Null, enISZROdpovedStatus.Null));
    }

    // ucAgendyUzivatelu: the users' agendas list and its printout share field names; a failed read is reported
    // as the list's own error.
    [Fact]
    public void UsersAgendasAreListedUnderTheReportsFieldNames()
    {
        string[] fields = ReportFields("Syvafen.IDM.Client.Reports.AgendyUzivatelu.rdlc", "DsAgendy");
        Assert.Equal(new[] { "prijmeni", "jmeno", "datumNarozeni", "aisNazev" }, fields);
        Assert.All(fields, f => Assert.NotNull(typeof(SeznamAgendUzivatelu).GetProperty(f)));

        CoreDataException ex = Assert.Throws<CoreDataException>(() => new SeznamAgendUzivatelu(null, null).DejSeznamAgendUzivatelu(3));
        Assert.Equal("Chyba při načítání agend uživatelů aktuálního OVM", ex.Message);
        EndsAtOleDb(() => throw ex);
    }

    // ucDuvodPristupu: a new access reason belongs to the signed-in employee and to the HELIOS VIEW AIS,
    // which is looked up in the IDM database.
    [Fact]
    public void NewAccessReasonLooksUpTheHeliosViewAis()
    {
        Instance.CreateSession(new GrantedSession());
        CoreDataException ex = Assert.Throws<CoreDataException>(() => new DuvodPristupu());
        Assert.Equal("Načtení kódu AIS pro Helios View se nezdařilo.", ex.Message);
        EndsAtOleDb(() => throw ex);
    }

    // ucScheduler: whether a scheduler is complete depends on its agenda rows, read from the IDM database; an
    // agenda row is saved only with both codes.
    [Fact]
    public void SchedulerAgendaRowIsSavedOnlyWithBothCodes()
    {
        Scheduler scheduler = new Scheduler();
        EndsAtOleDb(() => Assert.False(scheduler.JeNaplneno));

        SchedulerAgenda agenda = new SchedulerAgenda(null) { KodAgenda = "A121", KodCinnosti = " " };
        Assert.False(agenda.JeNaplneno);
        agenda.KodCinnosti = "CR1";
        Assert.True(agenda.JeNaplneno);
        EndsAtOleDb(() => agenda.Ulozit());
    }

    // ucAplikace: applications of an AIS come from their rows; the users accessing one by internal roles are
    // read from the IDM database.
    [Fact]
    public void ApplicationNodesAreBuiltFromTheirRows()
    {
        Aplikace aplikace = new Aplikace(Row(("id_aplikace", 21), ("id_ais", 11), ("nazev", "Evidence obyvatel"), ("kod_aplikace", "EO"),
            ("charakteristika", ""), ("platnost_od", new DateTime(2020, 1, 1)), ("platnost_do", new DateTime(2099, 12, 31)), ("duvod_od", ""), ("duvod_do", "")));

        Assert.Equal((21, 11, "EO", "Evidence obyvatel"), (aplikace.IdAplikace, aplikace.IdAis, aplikace.KodAplikace, aplikace.NazevAplikace));
        Assert.True(aplikace.Exists());
        EndsAtOleDb(() => aplikace.DejPristupujiciUzivatelePodleInternichRoli(aplikace.IdAplikace, true, true));
    }

    // UCOpravneni: a permission needs right 102 and must not overlap another one of the same application and
    // agenda in time.
    [Fact]
    public void PermissionNeedsItsRightAndMayNotOverlapAnother()
    {
        Instance.CreateSession(new GrantedSession());
        Assert.StartsWith("Nemáte dostatečná oprávnění k provedení této operace (nastavte uživateli oprávnění 102", Refusal(() => new Opravneni().Ulozit()));

        Instance.CreateSession(new GrantedSession(102));
        EndsAtOleDb(() => new Opravneni().Ulozit());

        DateTime d(int month, int day) => new DateTime(2024, month, day);
        Assert.True(Spol.ZjistiProtnutiIntervalu(d(1, 1), d(1, 5), d(1, 3), d(1, 9)));
        Assert.True(Spol.ZjistiProtnutiIntervalu(d(1, 1), d(12, 31), d(3, 1), d(3, 2)));
        Assert.False(Spol.ZjistiProtnutiIntervalu(d(1, 1), d(1, 5), d(1, 6), d(1, 9)));
        Assert.True(Spol.ZjistiProtnutiIntervalu(d(1, 1), d(1, 5), Defaults.DefaultDatetime, Defaults.DefaultDatetime));
    }

    // ucInterniRole: an internal role is saved only with the internal-roles right.
    [Fact]
    public void InternalRoleIsSavedOnlyWithItsRight()
    {
        Instance.CreateSession(new GrantedSession());
        Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", Refusal(() => new InterniRole().Ulozit()));

        Instance.CreateSession(new GrantedSession((int)enFunkceSystemu.IDM_INTERNI_ROLE_S));
        EndsAtOleDb(() => new InterniRole().Ulozit());
    }

    // ucArealy and the other physical-structure pages: an area of the OVM is saved only with the structure
    // right; an unsaved one is not deleted.
    [Fact]
    public void PhysicalStructureIsSavedOnlyWithItsRight()
    {
        Areal areal = new Areal { Nazev = "Radnice", Oznaceni = "R1", IdOvm = 3 };
        Instance.CreateSession(new GrantedSession(302));
        Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", Refusal(() => areal.Ulozit()));

        Instance.CreateSession(new GrantedSession(402));
        EndsAtOleDb(() => areal.Ulozit());
        areal.Smazat();
    }

    // ucLogickaStruktura: the printout's rows, one per tree line, in the columns the report reads.
    [Fact]
    public void LogicalStructurePrintoutRowsFillTheReportsColumns()
    {
        StromLogickaStruktura strom = new StromLogickaStruktura { OrgJednotka = "Úřad", Odbor1 = "Odbor financí" };
        strom.AddRow();
        strom.Funkce = "Referent";
        strom.Zamestnanec = "Jan Novák";
        strom.AddRow();

        DataTable table = strom.GetDataLogStruktura();
        Assert.Equal(ReportFields("Syvafen.IDM.Client.Reports.LogickaStruktura.rdlc", "DsLogStruktura"),
            table.Columns.Cast<DataColumn>().Select(c => c.ColumnName));
        Assert.Equal(new object[] { "Úřad", "Odbor financí", null, null, null, null, null, null }, table.Rows[0].ItemArray.Select(v => v == DBNull.Value ? null : v));
        Assert.Equal(new object[] { "", "", "", "", "", "", "Referent", "Jan Novák" }, table.Rows[1].ItemArray);
        Assert.Equal("", strom.Funkce);
    }

    // ucZamestnanec: an employee is saved only with right 202, with a login and with name, surname and birth date.
    [Fact]
    public void EmployeeIsSavedOnlyWithItsRightAndTheRequiredFields()
    {
        Zamestnanec zam = new Zamestnanec { Login = "svoboda", Jmeno = "Petr", Prijmeni = "", DatumNarozeni = new DateTime(1980, 5, 1) };
        zam.ADUzivatel = new Syvafen.IDM.AD.ActiveDirectoryUser(null, null);
        Instance.CreateSession(new GrantedSession());
        Assert.Equal("Nemáte dostatečná oprávnění k ukládání do tabulky idm_zamestnanec.", Refusal(() => new ZamestnanecData().Save(ref zam)));

        Instance.CreateSession(new GrantedSession(202));
        Assert.Equal("Chybně vyplněný formulář, položka jméno, příjmení a datum narození je povinná!!!", Refusal(() => new ZamestnanecData().Save(ref zam)));
        zam.Login = "";
        Assert.Equal("Chybně vyplněný formulář, položka login je povinná!!!", Refusal(() => new ZamestnanecData().Save(ref zam)));
        Assert.Throws<ArgumentNullException>(() => { Zamestnanec none = null; new ZamestnanecData().Save(ref none); });
    }

    // frmActiveDirectorySyncDialog: a directory user becomes an employee with an empty login, the account and
    // a fixed birth date; that passes the checks and is written.
    [Fact]
    public void DirectoryUserIsImportedAsAnEmployeeWithoutALogin()
    {
        Instance.CreateSession(new GrantedSession(202));
        Zamestnanec zam = new Zamestnanec
        {
            ADUzivatel = new Syvafen.IDM.AD.ActiveDirectoryUser("CORP", "jnovak"),
            Jmeno = "Jan",
            Login = "",
            Prijmeni = "Novák",
            DatumNarozeni = new DateTime(2000, 12, 31)
        };
        Assert.Equal(@"CORP\jnovak", zam.ADUzivatel.CelyLogin);
        EndsAtOleDb(() => new ZamestnanecData().Save(ref zam));
    }

    // ucCertifikaty: a certificate file is read with its password and kept as PKCS#12; a file that is no
    // certificate is refused; saving needs right 102.
    [Fact]
    public void CertificateFileIsKeptWithItsPasswordAndSavedOnlyWithItsRight()
    {
        string pfx = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AisCertificate.pfx");
        Certifikat cert = new Certifikat { Popis = "AIS" };
        cert.SetCertifikat(pfx, "heslo");
        Assert.Equal("CN=AIS-test", cert.GetCertifikat().Subject);
        Assert.Equal("heslo", cert.Heslo);

        string text = Path.GetTempFileName();
        File.WriteAllText(text, "není certifikát");
        Exception refused = Assert.ThrowsAny<Exception>(() => new Certifikat().SetCertifikat(text, null));
        Assert.Contains("pravděpodobně není platným certifikátem", refused.Message);
        File.Delete(text);

        Instance.CreateSession(new GrantedSession());
        Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", Refusal(() => cert.Ulozit()));
        Instance.CreateSession(new GrantedSession(102));
        EndsAtOleDb(() => cert.Ulozit());
    }

    // ucAktualizaceZRPP: the update from RPP works for the AIS of the signed-in token, which it looks up by
    // its code in the IDM database.
    [Fact]
    public void RppUpdateLooksUpTheTokensAis()
    {
        PrihlasovaciToken token = new PrihlasovaciToken(1024);
        EndsAtOleDb(() => new ZpracovaniSluzebISZR(token));
    }

    // Legacy user database, users: a new password is stored as the login and password XOR-coded into pairs of
    // bytes (table logpwd).
    [Fact]
    public void LegacyUserPasswordIsStoredCodedInTheLegacyDatabase()
    {
        int[] coded = new int[11];
        Crypto.CryptToArray("abc", coded);
        // 'a'^'h' = 9, 'b'^'e' = 7, 'c'^'s' = 16
        Assert.Equal(new[] { 3, 9 * 256 + 7, 16 * 256, 0 }, coded.Take(4));

        EndsAtOleDb(() => Crypto.SavePwd("novak", "tajne"));
    }

    // Legacy user database, owners: the owner's address is read from the same database as the owner.
    [Fact]
    public void OwnerAddressLiesInTheOwnersDatabase()
    {
        FieldInfo store = typeof(ClassDatabaseIO).GetField("_uloziste", BindingFlags.Instance | BindingFlags.NonPublic);
        Fenix1Adresa adresa = new Fenix1Adresa();
        Assert.Equal(store.GetValue(new Fenix1Majitel()), store.GetValue(adresa));
        Assert.Equal("kdf_adresa", adresa.GetTableName());
        Assert.Equal("nazmescast", adresa.GetColumnName("MestskaCast"));
        EndsAtOleDb(() => new Fenix1Adresa(5));
    }

    // ucFenix2Fenixy: a Fenix node is changed only with the applications right and only once saved; a name to
    // check for duplicates must be given.
    [Fact]
    public void NewerUserDatabaseNodeIsSavedOnlyWithItsRightOnceStored()
    {
        Instance.CreateSession(new GrantedSession());
        Assert.Equal("Nemáte dostatečná oprávnění k provedení této operace.", Refusal(() => new Fenix2Fenix().Ulozit()));

        Instance.CreateSession(new GrantedSession(enFunkce.SprApli));
        Assert.Equal("Identifikátor objektu Fenix nemá nastavenu hodnotu - objekt nelze uložit.", Refusal(() => new Fenix2Fenix().Ulozit()));
        Assert.Equal("Vstupní hodnota je prázdná, nelze ověřit existenci záznamu v databázi.", Refusal(() => Fenix2FenixyData.ExistujeFenixPodleNazvu("")));
        EndsAtOleDb(() => Fenix2FenixyData.ExistujeFenixPodleNazvu("Fenix Lhota"));
    }

    // ucLicense and frmFenix1Licence: a key the checker does not accept licenses no feature.
    [Fact]
    public void LicenceKeyThatDoesNotCheckOutLicensesNothing()
    {
        Syvafen.Fenix.SpolecneKlient.Licensing.License license = new Syvafen.Fenix.SpolecneKlient.Licensing.LicenseFactory().CreateFeatureLicense();
        Assert.False(license.Checker.IsValidKey("ABCD-EFGH-IJKL"));
        Assert.Empty(license.Checker.GetLicensedFeatures("ABCD-EFGH-IJKL").Cast<object>());
        Assert.Empty(new Syvafen.Fenix.SpolecneKlient.Licensing.LicenseFactory().CreateSubFeatureLicense().Checker.GetLicensedFeatures("").Cast<object>());
    }

    // frmFenix1LicencniZaznam: the licence records are read over the IDM store's connection handed to the keeper.
    [Fact]
    public void LicenceRecordsAreReadOverTheIdmStoresConnection()
    {
        SQLConfig sql = new SQLConfig(SQLConfig.enUloziste.IDM);
        ConnectionKeeper.Reset();
        ConnectionKeeper.SetConnStringIfEmpty(sql.GetConnectStringFile2DB(), SpojeniDb.ESupportedProviders.MSSQL_OLEDB);
        try
        {
            Assert.True(ConnectionKeeper.JeNastaven);
            Assert.Equal(sql.GetConnectStringFile2DB(), ConnectionKeeper.ConnString);
            EndsAtOleDb(() => new Syvafen.Fenix.SpolecneKlient.LicensingII.LicenceRecordPersistor().GetSavedLicenceRecordKeyNames());
        }
        finally
        {
            ConnectionKeeper.Reset();
        }
    }

    // "Nastavení úložiště": the file store of the legacy user database is opened as SAU/admin; it checks its
    // connection before its settings window shows.
    [Fact]
    public void FileStoreSettingsCheckTheLegacyDatabaseConnectionFirst()
    {
        Exception ex = Record.Exception(() => Create<object>("Syvafen.IDM.Client.frmFenix1NastavUloziste"));
        EndsAtOleDb(() => throw ex);
        Assert.Contains("File2Db.FileStore", ex.InnerException.StackTrace);
    }

    // "Nastavení vazby na Croseus": the owner of the legacy user database is read first.
    [Fact]
    public void CroseusSettingsReadTheOwnerFirst()
    {
        Instance.CreateSession(new GrantedSession());
        EndsAtOleDb(() => Create<object>("Syvafen.IDM.Client.frmCroseusNastaveni"));
    }

    // frmFenixSync / frmFenixSyncDialog: the Fenix users are listed; a user imported by login keeps the password
    // encrypted, after the employee is looked up by those credentials.
    [Fact]
    public void FenixUsersAreListedAndImportedWithTheirPasswordEncrypted()
    {
        EndsAtOleDb(() => new UzivatelFenixData().GetListAllFenixUsers());

        string heslo = new Crypto().Crypt("tajne");
        Assert.NotEqual("tajne", heslo);
        Assert.Equal("tajne", new Crypto().Decrypt(heslo));
        EndsAtOleDb(() => new Zamestnanec("novak", "tajne"));
    }

    // frmRuianPlneni: the state file is loaded first (only on a load from the beginning), then the municipality
    // files in date order; other files in the folder are left alone.
    [Fact]
    public void RuianFillTakesTheStateFileThenTheMunicipalitiesInDateOrder()
    {
        DirectoryInfo dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ruian-" + Guid.NewGuid().ToString("N")));
        foreach (string name in new[] { "20240201_OB_500011_UKSH.xml.zip", "20240101_ST_UKSH.xml.zip", "20240101_OB_500011_UKSH.xml.gz", "poznamka.txt", "20240101_OB_1.xml" })
            File.WriteAllText(Path.Combine(dir.FullName, name), "");

        Syvafen.KZR.ISZR.VFR.Konverze konvert = new Syvafen.KZR.ISZR.VFR.Konverze();
        Assert.Equal("20240101_ST_UKSH.xml.zip", konvert.DejSouborStatu(dir).Name);
        Assert.Equal(new[] { "20240101_OB_500011_UKSH.xml.gz", "20240201_OB_500011_UKSH.xml.zip" }, konvert.DejSouboryObci(dir).Select(f => f.Name));
        Assert.Null(konvert.DejSouborStatu(Directory.CreateDirectory(Path.Combine(dir.FullName, "prazdny"))));
        dir.Delete(true);
    }

    // frmRuianAutoUpdate: the RUIAN database is asked whether the update ran before anything is downloaded.
    [Fact]
    public void RuianAutoUpdateAsksTheRuianDatabaseBeforeDownloading()
    {
        RuianAutoUpdateDatabase updt = new RuianAutoUpdateDatabase();
        List<int> steps = new List<int>();
        updt.NotifyProgress += (step, maxSteps, text) => steps.Add(step);

        EndsAtOleDb(() => updt.ExecuteUpdateIfNeeded());
        Assert.Empty(steps);
    }

    // frmIszrProbe: the probe runs in-process; when the employee could not be authenticated the token is null
    // and the state comes back as an error to show, not as an exception.
    [Fact]
    public void IszrProbeWithoutATokenReportsAnErrorState()
    {
        AuthService auth = new AuthService();
        ISZRStatus stav = auth.DejStavSluzebISZR(null, "A121", "CR1");

        Assert.False(stav.StavOK);
        Assert.False(string.IsNullOrEmpty(stav.PopisStavu));
        Assert.Empty(stav.RegStatus);
        EndsAtOleDb(() => auth.AutentizacePodleJmenaHesla("novak", "tajne", 1024));
    }

    // frmFenix1NastaveniZR.TestWebService / "Test web. služby WsIdm": an address with "KZR" is asked through the
    // KZR contract, any other through the IDM one, both over a plain BasicHttpBinding; an unreachable address
    // gives an error.
    [Fact]
    public void WebServiceTestAsksTheIdmOrKzrServiceForItsInfo()
    {
        int port = 21000 + new Random().Next(1000);
        Uri idm = new Uri("http://127.0.0.1:" + port + "/WsIdm/AuthService.svc");
        Uri kzr = new Uri("http://127.0.0.1:" + (port + 1000) + "/KZR/KZRService.svc");
        ServiceHost idmHost = new ServiceHost(typeof(AuthService), idm);
        idmHost.AddServiceEndpoint(typeof(IAuthService), new BasicHttpBinding(), "");
        ServiceHost kzrHost = new ServiceHost(typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.KZRService", true), kzr);
        kzrHost.AddServiceEndpoint(typeof(IFactory), new BasicHttpBinding(), "");
        idmHost.Open();
        kzrHost.Open();
        try
        {
            string address = idm.ToString();
            Assert.Equal(-1, address.IndexOf("KZR"));
            ServiceInfoStatus idmInfo = new ChannelFactory<IAuthService>(new BasicHttpBinding(), new EndpointAddress(address)).CreateChannel().ServiceInfo();
            Assert.Contains("Syvafen.IDM.Connector", idmInfo.Summary);

            address = kzr.ToString();
            Assert.NotEqual(-1, address.IndexOf("KZR"));
            ServiceInfoStatus kzrInfo = new ChannelFactory<IFactory>(new BasicHttpBinding(), new EndpointAddress(address)).CreateChannel().ServiceInfo();
            Assert.False(string.IsNullOrEmpty(kzrInfo.Summary));
        }
        finally
        {
            idmHost.Close();
            kzrHost.Close();
        }
        Assert.ThrowsAny<CommunicationException>(() => new ChannelFactory<IAuthService>(new BasicHttpBinding(), new EndpointAddress(idm)).CreateChannel().ServiceInfo());
    }
}
