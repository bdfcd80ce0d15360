Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient
Imports Xunit

' Connection strings built from the login dialog's values, logon profiles, the <exe>.ini,
' the launcher's "Executor" settings and an ODBC connect string.
Public Class ConnectionStringTests

    <Fact>
    Public Sub DialogValuesGiveTheProvidersConnectionString()
        Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=srv;Initial Catalog=Ucetnictvi;User ID=sa;Password=pw",
                     SpojeniDb.GetConnString(SpojeniDb.ESupportedProviders.MSSQL_OLEDB, "srv", "Ucetnictvi", "sa", "pw"))
        Assert.Equal("Provider=OraOLEDB.Oracle;Data Source=ORCL;User ID=fenix;Password=pw",
                     SpojeniDb.GetConnString(SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, "ORCL", "", "fenix", "pw"))
        ' "#Win" without a password signs in with the Windows account
        Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=srv;Initial Catalog=Ucetnictvi;Integrated Security=SSPI",
                     SpojeniDb.GetConnString(SpojeniDb.ESupportedProviders.MSSQL_OLEDB, "srv", "Ucetnictvi", "#Win", ""))
        Assert.Throws(Of Exception)(Function() SpojeniDb.GetConnString(SpojeniDb.ESupportedProviders.Unknown, "srv", "db", "sa", "pw"))
    End Sub

    <Fact>
    Public Sub SavedLogonProfileReadsBackWithItsPassword()
        Dim saved As New LogonProfile("Test profil", SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, "ORCL", "", "fenix", "h3slo;x", False, True)
        ' saved as the login dialog does after a successful login (LogonProfile.Ulozit is Friend)
        GetType(LogonProfile).GetMethod("Ulozit", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(saved, Nothing)

        Dim read As New LogonProfile("Test profil")

        Assert.Equal(SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB, read.Provider)
        Assert.Equal("ORCL", read.Server)
        Assert.Equal("fenix", read.Login)
        Assert.Equal("h3slo;x", read.Pwd)
        Assert.True(read.FromOdbc)
        ' the password is not kept as plain text
        Assert.DoesNotContain("h3slo", Registr.CtiSpolReg("Pwd", "", "LogonProfiles\Test profil"))
    End Sub

    <Fact>
    Public Sub AutoConnectionComesFromIniElseFromExecutorSettings()
        Dim appName As String = "TestApp038"
        Registr.PisReg(appName, "Server", "execsrv", Microsoft.Win32.RegistryValueKind.String, "Executor")
        Registr.PisReg(appName, "Database", "Fenix", Microsoft.Win32.RegistryValueKind.String, "Executor")
        Registr.PisReg(appName, "Login", "fenix", Microsoft.Win32.RegistryValueKind.String, "Executor")
        Registr.PisReg(appName, "Pwd", Convert.ToBase64String(Text.Encoding.Unicode.GetBytes("tajne")), Microsoft.Win32.RegistryValueKind.String, "Executor")
        Registr.PisReg(appName, "Provider", "0", Microsoft.Win32.RegistryValueKind.String, "Executor")
        File.Delete(SpojeniDb.IniFileName)

        Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=execsrv;Initial Catalog=Fenix;User ID=fenix;Password=tajne", SpojeniDb.GetAutoConnString(appName))

        File.WriteAllText(SpojeniDb.IniFileName, "Provider=2" & vbCrLf & "Server=ORCL" & vbCrLf & "Database=" & vbCrLf & "Login=fenixini" & vbCrLf)
        Try
            Assert.Equal("Provider=OraOLEDB.Oracle;Data Source=ORCL;User ID=fenixini;Password=", SpojeniDb.GetAutoConnString(appName))
        Finally
            File.Delete(SpojeniDb.IniFileName)
        End Try
    End Sub

    <Fact>
    Public Sub OdbcConnectStringBecomesOleDbString()
        QuietStartTests.DefineDsn("FenixOdbc", New Dictionary(Of String, String) From {{"Server", "dbsrv"}, {"Database", "X"}, {"Driver", "sqlncli11.dll"}})

        Assert.Equal("Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User Id=fenix;Password=pw;",
                     SpojeniDb.GetNetConstrFromDsnConnect("DSN=FenixOdbc;DATABASE=Ucetnictvi;UID=fenix;PWD=pw"))
    End Sub

    <Fact>
    Public Sub SqlDialectFollowsTheFirstKeptConnection()
        ConnectionKeeper.Reset()
        ConnectionKeeper.SetConnStringIfEmpty("Provider=OraOLEDB.Oracle;Data Source=ORCL", SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB)
        ConnectionKeeper.SetConnStringIfEmpty("Provider=SQLOLEDB.1;Data Source=srv", SpojeniDb.ESupportedProviders.MSSQL_OLEDB)

        Assert.True(ConnectionKeeper.JeOracle)
        Assert.Equal("SYSDATE", DbFunkce.SQLGetDate().Trim())
        ConnectionKeeper.Reset()
        Assert.False(ConnectionKeeper.JeNastaven)
    End Sub
    <Fact>
    Public Sub SystemInfoShowsTheConnectedDatabaseAndThisMachine()
        ConnectionKeeper.Reset()
        ConnectionKeeper.SetConnStringIfEmpty("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User ID=sa;Password=pw", SpojeniDb.ESupportedProviders.MSSQL_OLEDB)
        Try
            Dim info As New SysInfoContainer()

            Assert.Equal("MS SQL Server", info.DbInfo.TypDb)
            Assert.Equal("dbsrv", info.DbInfo.Server)
            Assert.Equal("Ucetnictvi", info.DbInfo.Database)
            ' the server's own version needs the database (OLE DB, not here)
            Assert.Equal("(nezjištěno)", info.DbInfo.Upresneni)
            Assert.Equal(Environment.MachineName, info.EnvironmentInfo.Pocitac, ignoreCase:=True)
        Finally
            ConnectionKeeper.Reset()
        End Try
    End Sub
    <Fact>
    Public Sub OdbcConnectStringKeepsAOneCharacterLastValue()
        QuietStartTests.DefineDsn("FenixOdbc", New Dictionary(Of String, String) From {{"Server", "dbsrv"}, {"Database", "X"}, {"Driver", "sqlncli11.dll"}})

        Assert.Equal("Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User Id=fenix;Password=p;",
                     SpojeniDb.GetNetConstrFromDsnConnect("DSN=FenixOdbc;DATABASE=Ucetnictvi;UID=fenix;PWD=p"))
    End Sub
    <Fact>
    Public Sub OracleDsnWithoutServerTakesTheSystemDsnServer()
        ' the user DSN names only the driver; the server stands in the system DSN of that name
        QuietStartTests.DefineDsn("FenixOraNoSrv", New Dictionary(Of String, String) From {{"Driver", "SQORA32.DLL"}})
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\FenixOraNoSrv")
            key.SetValue("Server", "ORCL") : key.SetValue("Driver", "SQORA32.DLL")
        End Using
        Try
            Assert.Equal("Provider=OraOLEDB.Oracle;Data Source=ORCL;User ID=fenix;Password=pw;",
                         SpojeniDb.GetNetConstrFromDsnConnect("DSN=FenixOraNoSrv;UID=fenix;PWD=pw"))
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\FenixOraNoSrv", False)
        End Try
    End Sub
End Class
