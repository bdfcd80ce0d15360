Imports System.IO
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.Starter
Imports Xunit

' Registry (Mono's own store), the process-wide command line and ApplicationParams are shared state.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Quiet start from the launcher: "-px <file>" names a hex-encoded session "DSN;dbLogin;dbPwd;user;userPwd";
' the DSN's server, database and driver come from ODBC.INI in the registry.
Public Class QuietStartTests
    Implements IDisposable

    Private ReadOnly _sessionFile As String = Path.GetTempFileName()

    Friend Shared Sub DefineDsn(name As String, values As Dictionary(Of String, String))
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\" & name)
            For Each pair In values
                key.SetValue(pair.Key, pair.Value)
            Next
        End Using
    End Sub

    Private Function ConnectionFromSession(sessionFileText As String) As SpojeniDb.ConnectionInfo
        File.WriteAllText(_sessionFile, sessionFileText & vbCrLf)
        CommandLine.SetProcessArguments(New ObjectModel.ReadOnlyCollection(Of String)({"-px", _sessionFile}))
        Dim sessionData As String = QuietConnectionArguments.ReadCurrentSessionData()
        Return New OdbcConnectionConvertor().ConverArguments(sessionData)
    End Function

    <Fact>
    Public Sub SessionFileAndSqlServerDsnGiveTheConnectionString()
        DefineDsn("FenixQuiet", New Dictionary(Of String, String) From {{"Server", "dbsrv\FENIX"}, {"Database", "Ucetnictvi"}, {"Driver", "C:\Windows\system32\SQLSRV32.dll"}})

        Dim ci = ConnectionFromSession(StringToHexaConvertor.TextToHexa("FenixQuiet;fenixdb;dbheslo;novak;tajne"))

        Assert.Equal("novak", ci.FxUzivatel)
        Assert.Equal("tajne", ci.FxUzivPWD)
        Assert.Equal(SpojeniDb.ESupportedProviders.MSSQL_OLEDB, ci.Provider)
        Assert.Equal("Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=dbsrv\FENIX;Initial Catalog=Ucetnictvi;User ID=fenixdb;Password=dbheslo", ci.BuildConnectionString())
    End Sub

    <Fact>
    Public Sub OracleDsnIsReadFromServerName()
        DefineDsn("FenixOra", New Dictionary(Of String, String) From {{"ServerName", "ORCL"}, {"UserID", "fenix"}, {"Driver", "SQORA32.DLL"}})

        Dim ci = ConnectionFromSession(StringToHexaConvertor.TextToHexa("FenixOra;fenix;orapwd;novak;tajne"))

        Assert.Equal("Provider=OraOLEDB.Oracle;Data Source=ORCL;User ID=fenix;Password=orapwd", ci.BuildConnectionString())
    End Sub

    <Fact>
    Public Sub MalformedSessionsAreRefused()
        DefineDsn("FenixQuiet", New Dictionary(Of String, String) From {{"Server", "dbsrv"}, {"Database", "Ucetnictvi"}, {"Driver", "sqlsrv32.dll"}})

        ' odd number of hex digits, too few fields, a DSN that is not defined
        Assert.Throws(Of ArgumentException)(Function() ConnectionFromSession("46656E6"))
        Assert.Throws(Of ArgumentException)(Function() ConnectionFromSession(StringToHexaConvertor.TextToHexa("FenixQuiet;fenixdb;dbheslo")))
        Assert.Throws(Of InvalidOperationException)(Function() ConnectionFromSession(StringToHexaConvertor.TextToHexa("NoSuchDsn;fenixdb;dbheslo;novak;tajne")))
    End Sub

    <Fact>
    Public Sub WithoutSessionFileThereIsNoQuietStart()
        CommandLine.SetProcessArguments(New ObjectModel.ReadOnlyCollection(Of String)({"-px", Path.Combine(Path.GetTempPath(), "missing-session.txt")}))
        Assert.Equal(String.Empty, QuietConnectionArguments.ReadCurrentSessionData())
        Assert.False(QuietConnectionArguments.SessionExists())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(_sessionFile)
        CommandLine.SetProcessArguments(Nothing)
    End Sub
    <Fact>
    Public Sub OneCharacterArgumentBeforeTheSessionTagStandsApart()
        File.WriteAllText(_sessionFile, StringToHexaConvertor.TextToHexa("FenixQuiet;fenixdb;dbheslo;novak;tajne") & vbCrLf)
        CommandLine.SetProcessArguments(New ObjectModel.ReadOnlyCollection(Of String)({"1", "-px", _sessionFile}))

        Assert.Equal("FenixQuiet;fenixdb;dbheslo;novak;tajne", QuietConnectionArguments.ReadCurrentSessionData())
    End Sub
End Class
