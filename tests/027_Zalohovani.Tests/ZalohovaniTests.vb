Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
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
End Class
