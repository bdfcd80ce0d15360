Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Syvafen.Fenix.Croseus
Imports Xunit

' The approval service connector's jobs. Mono has no OLE DB: the connection, the owner's service settings
' (global settings CROS_*<IČO>) and the attachments are read through OLE DB, so the jobs are followed up to
' that call, which throws NotImplementedException here; the service itself is reached only after it.
Public Class ConnectorTests

    Private Const Ico As Double = 12345678

    ' a connector as Initialize leaves it after the Fenix connection was verified
    Private Const GConnect As String = "DSN=FenixCroseus;DATABASE=Ucetnictvi;UID=fenix;PWD=pw"

    ' the host's ODBC data source
    Private Shared Sub DefineDsn()
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\FenixCroseus")
            key.SetValue("Server", "dbsrv")
            key.SetValue("Driver", "sqlncli11.dll")
        End Using
    End Sub

    Private Shared Function InitializedConnector(ico As Double) As Connector
        DefineDsn()
        Dim connector As New Connector()
        GetType(ComConnectorPredek).GetField("_GConnect", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(connector, GConnect)
        connector.SetParams(ico)
        GetType(ComConnectorPredek).GetField("_Initialized", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(connector, True)
        ' as InitCroseus leaves it for login and password (CROS_AuthCert 0)
        GetType(Connector).GetField("_urlCroseus", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(connector, "https://127.0.0.1:8443/FinancniKontrola")
        GetType(Connector).GetField("_typCredential", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(connector, ServiceModel.MessageCredentialType.UserName)
        Return connector
    End Function

    ' Every job, in the order the host offers them.
    Private Shared Function RunJobs(connector As Connector) As List(Of Func(Of Object))
        Return New List(Of Func(Of Object)) From {
            Function() connector.ZalozitAktualizovatDoklad_PRK_PO_VN(7, False, Nothing, "", Nothing, "", Nothing),
            Function() connector.ZalozitAktualizovatDoklad_PRK_PO_VZ(7, False, Nothing, "", Nothing, "", Nothing),
            Function() connector.ZalozitAktualizovatDoklad_PRK_PRED_VZ(7, False, Nothing, "", Nothing, Connector.ETypPrislibu.Individualni),
            Function() connector.OdeslatDokladDoSchvalovani("EID-7", False),
            Function() connector.DejStavDokladu("EID-7", False),
            Function() connector.PridatAktualizovatPrilohu("EID-7", 3, False),
            Function() connector.NastavDatumUhradyDokladu("EID-7", New Date(2026, 3, 31), False),
            Function() connector.SmazDatumUhradyDokladu("EID-7", False)}
    End Function

    ' Runs a job that may show message boxes; each box is closed as soon as it shows, its caption kept.
    Private Shared Function AnsweringMessageBoxes(job As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType().Name.Contains("MessageBox") Then
                                               captions.Add(f.Text)
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            job()
        End Using
        Return captions
    End Function

    <Fact>
    Public Sub InitializeConnectsThroughTheHostsOdbcConnect()
        DefineDsn()
        Dim connector As Object = CreateObject("Syvafen.Fenix.Croseus.Connector")
        connector.SetParams(Ico)

        Assert.Throws(Of NotImplementedException)(Sub() connector.Initialize(GConnect, "USP", "novak"))

        Assert.Equal(GConnect, connector.GConnect)
        Assert.False(connector.Initialized)
    End Sub

    <Fact>
    Public Sub AnUninitializedConnectorRefusesEveryJob()
        Dim connector As New Connector()
        connector.SetParams(Ico)
        Dim results As New List(Of Result)

        Dim captions = AnsweringMessageBoxes(Sub() results.AddRange(RunJobs(connector).Select(Function(job) CType(job(), Result))))

        Assert.Equal(8, results.Count)
        Assert.All(results, Sub(r) Assert.Equal(1, r.RetCode))
        Assert.All(results, Sub(r) Assert.EndsWith("nebyla správně inicializována", r.Message))
        Assert.Equal(8, captions.Count)
    End Sub

    <Fact>
    Public Sub WithoutTheOwnersIcoNoJobReachesTheService()
        Dim connector As Connector = InitializedConnector(0)
        Dim echo As String = Nothing
        Dim results As New List(Of Result)

        Dim captions = AnsweringMessageBoxes(Sub()
                                                 echo = connector.Echo("ping")
                                                 results.Add(connector.OdeslatDokladDoSchvalovani("EID-7", False))
                                             End Sub)

        Assert.Equal("Echo - nedostatečná konfigurace, není zadáno IČO majitele", echo)
        Assert.Equal(0, results.Single().RetCode)
        Assert.Equal({"Konfigurace schvalování Croseus", "Konfigurace schvalování Croseus"}, captions)
    End Sub

    <Fact>
    Public Sub EveryJobBuildsItsServiceClientFromTheOwnersSettings()
        Dim connector As Connector = InitializedConnector(Ico)
        Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.Reset()
        Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.SetConnStringIfEmpty("Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi", Syvafen.Fenix.SpolecneKlient.SpojeniDb.ESupportedProviders.MSSQL_OLEDB)

        ' the login and password (CROS_Login/CROS_Pwd with the owner's IČO), or the attachment's store, come through OLE DB
        For Each job In RunJobs(connector)
            Assert.IsType(Of NotImplementedException)(Record.Exception(Function() job()).GetBaseException())
        Next
    End Sub

    <Fact>
    Public Sub TheServicesDocumentStateIsHandedToTheHost()
        Dim stateType As Type = GetType(Connector).Assembly.GetType("Syvafen.Fenix.Croseus.svcCroseus.PruvodniDokladStav")
        Dim state As Object = Activator.CreateInstance(stateType)
        For Each pair In New Dictionary(Of String, Object) From {{"DOKLAD_EID", "EID-7"}, {"STAV_ID", 5}, {"STAV_POPIS", "Schváleno"}, {"LINK", "https://schvalovani/7"}}
            stateType.GetProperty(pair.Key, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(state, pair.Value)
        Next
        Dim result As New Result()

        GetType(Result).GetMethod("SetPruvodniDokladStav", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(result, {state})

        ' a state without a document id or detail reaches the host as 0 and ""
        With result.PruvodniDokladStav
            Assert.Equal("EID-7", .DOKLAD_EID)
            Assert.Equal(0, .DOKLAD_ID)
            Assert.Equal(5, .STAV_ID)
            Assert.Equal("Schváleno", .STAV_POPIS)
            Assert.Equal("", .STAV_DETAIL)
            Assert.Equal("https://schvalovani/7", .LINK)
        End With
    End Sub

End Class
