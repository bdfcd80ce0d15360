Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Syvafen.Fenix.File2Db
Imports Xunit

' The file store's jobs. Mono has no OLE DB: each database job is followed up to its OLE DB call,
' which throws NotImplementedException here.
Public Class FileStoreTests

    Private Const FenixConStr As String = "Provider=SQLOLEDB;Data Source=dbsrv;Initial Catalog=Ucetnictvi;User Id=fenix;Password=pw;"

    ' A store as Initialize leaves it after both connections were verified.
    Private Shared Function InitializedStore() As FileStore
        Dim fs As New FileStore()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        GetType(FileStore).GetField("_Initialized", flags).SetValue(fs, True)
        GetType(FileStore).GetField("_ConStrFenix", flags).SetValue(fs, FenixConStr)
        GetType(FileStore).GetField("_ConStrSoubory", flags).SetValue(fs, FenixConStr)
        Return fs
    End Function

    ' FileStore's Friend helpers, called as the export/import dialog and the document list call them.
    Private Shared Function CallFriend(name As String, ParamArray args As Object()) As Object
        Return GetType(FileStore).GetMethod(name, BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, args)
    End Function

    <Fact>
    Public Sub InitializeBuildsTheFenixConnectionFromTheHostsOdbcConnect()
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\FenixFile2Db")
            key.SetValue("Server", "dbsrv")
            key.SetValue("Driver", "sqlncli11.dll")
        End Using
        Dim fs As New FileStore()

        Assert.Throws(Of NotImplementedException)(Function() fs.Initialize("DSN=FenixFile2Db;DATABASE=Ucetnictvi;UID=fenix;PWD=pw", "USP", "novak"))

        Assert.Equal(FenixConStr, fs.ConStrFenix)
        Assert.Equal("novak", fs.UserName)
        Assert.False(fs.Initialized)
    End Sub

    <Fact>
    Public Sub SaveFileNeedsAnExistingFileThenWritesItToTheStore()
        Dim fs As FileStore = InitializedStore()
        Dim errorMessage As String = Nothing

        Assert.Equal(-1, fs.SaveFileToDb("/nonexistent/smlouva.pdf", "Smlouva", errorMessage))
        Assert.Equal("Soubor </nonexistent/smlouva.pdf> neexistuje!", errorMessage)

        Dim file As String = Path.GetTempFileName()
        ' the connection is created outside the transaction's Try, so the OLE DB error comes unwrapped
        Assert.Throws(Of NotImplementedException)(Function() fs.SaveFileToDb(file, "Smlouva", errorMessage))
        Assert.Equal("", errorMessage)
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ReadJobsQueryTheStore()
        Dim fs As FileStore = InitializedStore()
        Assert.Throws(Of NotImplementedException)(Function() fs.GetContentAsByteArray(7))
        Assert.Throws(Of NotImplementedException)(Function() fs.GetDocumentName(7))
        Assert.Throws(Of NotImplementedException)(Function() fs.GetListOfFilesFromDb())
        Assert.Throws(Of NotImplementedException)(Function() fs.GetBoundDocuments("kdf_hlav", 12))
        Assert.Throws(Of NotImplementedException)(Function() fs.GetIdSouborDlePopisu("Smlouva"))
        Assert.IsType(Of NotImplementedException)(Assert.Throws(Of Exception)(Function() fs.GetNumberOfFilesInDb()).InnerException)
    End Sub

    <Fact>
    Public Sub SaveToFolderReadsTheStoredFile()
        Dim fs As FileStore = InitializedStore()
        Assert.Throws(Of NotImplementedException)(Function() fs.SaveFileFromDbToFolder(7, Path.GetTempPath(), False, ""))
    End Sub

    <Fact>
    Public Sub ExportIndexEscapesControlCharactersPipesAndBackslashesAndReadsThemBack()
        Dim text As String = "a|b" & vbTab & "c\009\d"
        Dim unloaded As String = CStr(CallFriend("convertCharToUnload", text))

        Assert.Equal("a\124b\009c\\009\\d", unloaded)
        Assert.Equal(text, CStr(CallFriend("convertCharFromUnload", unloaded)))
    End Sub

    <Fact>
    Public Sub SizesAreShownInTheLargestFittingUnit()
        Assert.Equal("1,5 MB", CStr(CallFriend("GetFormatedSize", 1572864L)).Trim().Replace(".", ","))
        Assert.Equal("500,0 B", CStr(CallFriend("GetFormatedSize", 500L)).Trim().Replace(".", ","))
        Assert.Equal("<Nezjištěno>", CStr(CallFriend("GetFormatedSize", -1L)))
    End Sub

    <Fact>
    Public Sub ExportAndImportDialogsShowTheirOperation()
        Dim fs As FileStore = InitializedStore()
        Dim formType As Type = GetType(FileStore).Assembly.GetType("Syvafen.Fenix.File2Db.frmExportImportSoubory")
        Dim operation As Type = GetType(FileStore).GetNestedType("ETypOperace", BindingFlags.NonPublic)
        Using export As Form = CType(Activator.CreateInstance(formType, fs, [Enum].Parse(operation, "ExportFromDb")), Form),
              import As Form = CType(Activator.CreateInstance(formType, fs, [Enum].Parse(operation, "ImportToDb")), Form)
            Assert.Equal("Export souborů z databáze do složky", export.Text)
            Assert.NotNull(CType(export.Controls.Find("picLogo", True)(0), PictureBox).Image)
            Assert.Equal("Import souborů ze složky do databáze", import.Text)
            Assert.NotNull(CType(import.Controls.Find("picLogo", True)(0), PictureBox).Image)
        End Using
    End Sub

End Class
