Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Linq
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Xunit
Imports Zalohovani

Public Class ZalohovaniTests

    <Fact>
    Public Sub Settings_SavedAndLoadedBackWithEncodedPassword()
        Dim saved As New clsAttribute()
        saved.LoadData()
        saved.ServerName = "srv01\SQL"
        saved.DBName = "FENIX_TEST"
        saved.Admin = "zaloha"
        saved.Pwd = "tajne heslo"
        saved.DBTemp = Path.GetTempPath()
        saved.SaveData()

        Dim loaded As New clsAttribute()
        loaded.LoadData()

        Assert.Equal("srv01\SQL", loaded.ServerName)
        Assert.Equal("FENIX_TEST", loaded.DBName)
        Assert.Equal("zaloha", loaded.Admin)
        Assert.Equal("tajne heslo", loaded.Pwd)
        Assert.NotEqual("tajne heslo", ApplicationRegistry.ReadMsdeValue("EPwd"))
    End Sub

    <Fact>
    Public Sub Settings_CancelAfterARejectedOkLeavesTheCallersValuesAndOkHandsThemOver()
        Dim folder As String = Path.GetTempPath().TrimEnd(Path.DirectorySeparatorChar)
        Dim callers As New clsAttribute()
        callers.ServerName = "srv01"
        callers.DBName = "FENIX"
        callers.backupPath = Path.Combine(folder, "FENIX.bak")
        callers.DBTemp = Path.Combine(folder, "FENIX")

        Using form As New frmSetting() With {.Atributy = callers}, closer As New Windows.Forms.Timer() With {.Interval = 1000}
            ' The refusal of a temp folder equal to the backup folder is a message box, which the timer closes.
            AddHandler closer.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f IsNot form).ToList().ForEach(Sub(f) f.Close())
            form.Show()
            form.txtServerName.Text = "srv02"
            form.txtTemp.Text = folder
            closer.Start()
            form.cmdOK.PerformClick()
            form.cmdStorno.PerformClick()
        End Using
        Assert.Equal("srv01", callers.ServerName)
        Assert.Equal(Path.Combine(folder, "FENIX"), callers.DBTemp)

        Using form As New frmSetting() With {.Atributy = callers}
            form.Show()
            form.txtServerName.Text = "srv02"
            form.cmdOK.PerformClick()
        End Using
        Assert.Equal("srv02", callers.ServerName)
    End Sub

    <Fact>
    Public Sub TempFiles_OnlyThoseOfTheDatabaseAreDeleted()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "zal_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "FENIX_restore.mdf"), "")
        File.WriteAllText(Path.Combine(folder, "FENIX_log.ldf"), "")
        File.WriteAllText(Path.Combine(folder, "other.bak"), "")
        Dim attributes As New clsAttribute()
        attributes.DBTemp = folder
        attributes.DBName = "FENIX.mdf"

        TempFilesDeleter.Delete(attributes)

        Assert.Equal({"other.bak"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).ToArray())
    End Sub

    <Fact>
    Public Sub VariantConvertor_ReadsANumberWholeInTheCurrentCulture()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
        Try
            Assert.Equal(12.75, CDbl(New VariantConvertor().ToNullableLong("12,75")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub AutoRun_MissingSmoIsLoggedForTheCallingProcess()
        Dim logID As String = "T" & DateTime.Now.ToString("HHmmssfff")
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Zalohovani.exe")
        Dim logFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                                               "VELTETRA", "Fenix", "BIN", "NET", "Syvafen.Fenix.UpdateService", logID)
        Dim process As Process = Process.Start(New ProcessStartInfo(exe,
            "-a:backup_auto_run -s:127.0.0.1 -d:FENIX -z:" & Path.GetTempPath() & " -t:" & Path.GetTempPath() & " -u:sa -p:x -l:" & logID & " -h:1") With {.UseShellExecute = False})
        Try
            Dim logFile As String = Path.Combine(logFolder, logID & "_BDB_E_001.log")
            For i As Integer = 1 To 300
                If File.Exists(logFile) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Threading.Thread.Sleep(300)
            Dim text As String = File.ReadAllText(logFile)
            Assert.Contains("[frmBackup.detectSmo]", text)
            Assert.Contains("Chyba", text)
        Finally
            If Not process.HasExited Then process.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub AutoRun_TakesTheBackupCommandLineOfTheUpdateService()
        ' 016's install job backs each configured database up through this program.
        Dim manager As Type = GetType(Syvafen.Fenix.UpdateService.UpdateService).Assembly.GetType("Syvafen.Fenix.UpdateService.ConfigurationManager")
        Dim storedPwd As String = "10" & String.Concat(CStr(manager.GetMethod("SimpleXorCrypt").Invoke(Nothing, {"heslo"})).Select(Function(c) AscW(c).ToString("X2")))
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "zal_" & Guid.NewGuid().ToString("N"))).FullName
        Dim config As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "VELTETRA", "Fenix", "BIN", "NET", "Syvafen.Fenix.UpdateService.config")
        Directory.CreateDirectory(Path.GetDirectoryName(config))
        File.WriteAllText(config, "<configuration><databases><database Server=""srv01"" Name=""FENIX"" ODBC=""fenix"" DbLogin=""sa"" DbPwd=""" & storedPwd &
            """ ULogin=""novak"" UPwd="""" MakeBackup=""yes"" BackupFolder=""" & folder & """ TempFolder=""" & folder & """ /></databases></configuration>")
        Try
            manager.GetMethod("ReadConfiguration").Invoke(Nothing, Nothing)
        Finally
            File.Delete(config)
        End Try
        Syvafen.Fenix.UpdateService.LoggingSupport.SetUpLoggingForProcess()
        Dim commandLine As String = CStr(manager.GetMethod("GetBackupCommandLine").Invoke(Nothing, {0}))
        ' Split as the started process receives it: a quoted folder ending in \\" keeps one backslash.
        Dim args As String() = Regex.Matches(commandLine, "(?:""[^""]*""|\S)+").Cast(Of Match)().Select(Function(m) m.Value.Replace("\\""", "\").Replace("""", "")).ToArray()
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Global.Zalohovani.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))

        Using form As New frmBackup()
            ' The form reads its arguments on Load; under Mono the backup itself then stops at SMO.
            GetType(frmBackup).GetMethod("frmBackup_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})

            Dim attributes As clsAttribute = CType(GetType(frmBackup).GetProperty("_atributy", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), clsAttribute)
            Assert.Equal("srv01", attributes.ServerName)
            Assert.Equal("FENIX", attributes.DBName)
            Assert.Equal(Path.Combine(Path.GetDirectoryName(folder & "\fenix_db.bak"), "FENIX.bak"), attributes.backupPath)
            Assert.Equal(folder, attributes.DBTemp)
            Assert.Equal("sa", attributes.Admin)
            Assert.Equal("heslo", attributes.Pwd)
            Assert.Equal(Syvafen.Fenix.UpdateService.LoggingSupport.LogID, GetType(frmBackup).GetField("_logID", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
            Assert.True(form.HideWithinProcess)
            Assert.True(form.AutoRun)
        End Using
    End Sub

    <Fact>
    Public Sub AutoRun_RestoreTakesTheGivenFileWhateverTheArgumentOrder()
        Dim file As String = Path.Combine(Path.GetTempPath(), "FENIX.bak")
        Dim args As String() = {"-z:" & file, "-a:restore_auto_run", "-s:srv01", "-d:FENIX", "-t:" & Path.GetTempPath(), "-u:sa", "-p:heslo", "-h:1"}
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Global.Zalohovani.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))

        Using form As New frmBackup(), closer As New Windows.Forms.Timer() With {.Interval = 5000}
            ' A wrong path stops the reading on an error dialog, which the timer closes.
            AddHandler closer.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(f) f IsNot form).ToList().ForEach(Sub(f) f.Close())
            closer.Start()
            GetType(frmBackup).GetMethod("frmBackup_Load", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})

            Dim attributes As clsAttribute = CType(GetType(frmBackup).GetProperty("_atributy", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), clsAttribute)
            Assert.Equal(file, attributes.backupPath)
            Assert.True(form.AutoRun)
        End Using
    End Sub
End Class
