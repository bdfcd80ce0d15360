Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Syvafen.Fenix.InfoChannel
Imports Xunit

' The InfoChannel's jobs. Mono has no OLE DB: the store's jobs are followed up to the OLE DB call, which
' throws NotImplementedException here. The feed comes from the local feed file (stubs/040_Syvafen).
Public Class InfoChannelTests

    Private Shared ReadOnly Library As Assembly = GetType(FenixInfoConnect).Assembly

    Private Shared Function Shared_(typeName As String) As Type
        Return Library.GetType("Syvafen.Fenix.InfoChannel." & typeName)
    End Function

    Private Shared Sub SetShared(typeName As String, propertyName As String, value As Object)
        Shared_(typeName).GetProperty(propertyName, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).SetValue(Nothing, value)
    End Sub

    ' a connector as Initialize leaves it: connected, the store in the Fenix database
    Private Shared Function InitializedConnect() As FenixInfoConnect
        Dim connect As New FenixInfoConnect()
        For Each pair In New Dictionary(Of String, Object) From {{"_Initialized", True}, {"_ConStrFenix", "Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi"},
                                                                  {"_ConStrInfoChannel", "Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi"}}
            GetType(FenixInfoConnect).GetField(pair.Key, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(connect, pair.Value)
        Next
        SetShared("UserSettings", "UserLogin", "novak")
        Return connect
    End Function

    ' Runs a job that shows a message box and answers it with the given button.
    Private Shared Sub Answering(button As String, job As Action)
        Using timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType().Name.Contains("MessageBox") Then
                                               CType(f.Controls.Cast(Of Control)().First(Function(c) c.Text = button), Button).PerformClick()
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            job()
        End Using
    End Sub

    <Fact>
    Public Sub InitializeConnectsThroughTheHostsOdbcConnect()
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\FenixInfo")
            key.SetValue("Server", "dbsrv")
            key.SetValue("Driver", "sqlncli11.dll")
        End Using
        Dim connect As Object = CreateObject("Syvafen.Fenix.InfoChannel.FenixInfoConnect")

        Assert.Throws(Of NotImplementedException)(Function() connect.Initialize("ODBC;DSN=FenixInfo;DATABASE=Ucetnictvi;UID=fenix;PWD=pw", "novak", "heslo"))

        Assert.Equal("Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User Id=fenix;Password=pw;", connect.ConStrFenix)
        Assert.Equal("novak", connect.UserLogin)
    End Sub

    <Fact>
    Public Sub TheDownloadedFeedIsReadAndHandedToTheStore()
        SetShared("GlobalSettings", "URI", New Uri(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/").AbsoluteUri)
        SetShared("GlobalSettings", "FileName", "fenix_info.xml")

        Dim feed = CType(Shared_("SystemRoutines").GetMethod("DownloadChannel", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), HeliosFenixInfoChannel)

        Assert.Equal("7.8.0.0", feed.version)
        Assert.Equal("Aktuality Fenix", feed.channel.title)
        Assert.Equal({"a1b2c3d4-0001", "a1b2c3d4-0002", "a1b2c3d4-0003"}, feed.channel.item.Select(Function(i) i.guid))
        Assert.Equal({"add", "update", "delete"}, feed.channel.item.Select(Function(i) i.action.ToString()))
        Assert.Equal({"VERZE", "UCETNICTVI"}, feed.channel.item(0).categoryRef)
        Assert.Equal("<p>Vyšla <b>verze 7.9</b> s novým výkazem.</p>", feed.channel.item(0).GetHtmlTextString())
        Assert.True(feed.channel.item(1).validToSpecified)
        Assert.False(feed.channel.item(0).validToSpecified)
        Assert.Equal({False, True}, feed.categories.Select(Function(c) c.configurable))
        ' the store is written in one transaction; its failure is logged and reported as False
        Dim persistor As Object = Activator.CreateInstance(Shared_("InfoChannelDataPersistor"), True)
        Assert.False(CBool(persistor.SaveChannelData("Provider=SQLOLEDB;Data Source=dbsrv", feed)))
    End Sub

    <Fact>
    Public Sub WatchIsSwitchedOnOnlyWhenTheUserAgrees()
        Dim connect As FenixInfoConnect = InitializedConnect()
        SetShared("UserSettings", "Watch", False)
        Dim declined As Boolean = True

        Answering("No", Sub() declined = connect.SetUserWatchOn())
        Assert.False(declined)
        Assert.False(connect.IsUserWatchOn)

        ' agreed: the user's settings are written to the store (OLE DB)
        Answering("Yes", Sub() Assert.Throws(Of NotImplementedException)(Function() connect.SetUserWatchOn()))
        Assert.True(connect.IsUserWatchOn)
    End Sub

    <Fact>
    Public Sub UnreadCountIsReadFromTheStore()
        Dim connect As FenixInfoConnect = InitializedConnect()
        Assert.Throws(Of NotImplementedException)(Function() connect.GetNewMessageCount())
        Dim cleaning As Object = Activator.CreateInstance(Shared_("DataCategoryCleaning"), BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, {"Provider=SQLOLEDB;Data Source=dbsrv"}, Nothing)
        Assert.IsType(Of NotImplementedException)(Record.Exception(Sub() cleaning.DoCleanCategories()).GetBaseException())
    End Sub

    <Fact>
    Public Sub TheMessageListOpensOnceAndClosesWithTheConnector()
        Dim connect As FenixInfoConnect = InitializedConnect()
        Dim isOpen = GetType(FenixInfoConnect).GetProperty("InfoListIsOpen", BindingFlags.Instance Or BindingFlags.NonPublic)

        ' one window however often it is asked for; its list is loaded from the store (OLE DB) as it opens
        connect.ShowInfoList()
        connect.ShowInfoList()
        Application.DoEvents()

        Dim list As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = "frmInfoList")
        Assert.True(CBool(isOpen.GetValue(connect)))
        GetType(FenixInfoConnect).GetMethod("CloseInfoList", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(connect, Nothing)
        Assert.False(CBool(isOpen.GetValue(connect)))
        Assert.True(list.IsDisposed)
    End Sub

    <Fact>
    Public Sub WithoutTheHelperProgramNothingIsStarted()
        Dim connect As FenixInfoConnect = InitializedConnect()
        connect.RunSyvafenFenixInfoConnector()
        connect.CloseSession()
        Assert.Empty(Directory.GetFiles(Path.GetTempPath(), "InfoConnector_*.ses"))
    End Sub

End Class
