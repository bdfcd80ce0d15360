' Restores a SQL Server database from a backup file onto an existing database of the same name,
' reusing that database's physical data and log file paths. Execute optionally relocates first and
' copies the backup into the temp folder. RunRestore then checks the target, verifies and restores
' the copy, removes it and repairs a user-to-login mapping, each step opening and closing its own
' connection through ConnectionTester. Progress and prompts go out through the Inform,
' ProcentHotovo and Confirm events, so the host decides how to show them; Confirm returns the
' answer through its ByRef argument.
Imports Microsoft.SqlServer.Management.Smo
Imports System.Data.OleDb
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management
Imports Microsoft.VisualBasic
Imports Syvafen.Fenix.Internals

Friend Class clsRestore
    Public Event Inform(ByVal sAction As String)
    ''' <summary>
    ''' Handlers must set uMsgResult. If none does, it keeps its default of 0, which is not Yes, so
    ''' every caller here takes the No branch.
    ''' </summary>
    Public Event Confirm(ByVal sMessage As String, ByVal uMsgType As MsgBoxStyle, ByRef uMsgResult As MsgBoxResult)

    Public Event ProcentHotovo(ByVal Zprava As String, ByVal ProcentHotovo As Integer)

    ''' <summary>
    ''' Physical paths of the existing database's single data file and single log file.
    ''' tryFillTargetDbDataFiles fills them, and the restore uses them as relocation targets.
    ''' </summary>
    Private _targetDbDataFile As String
    Private _targetDbLogFile As String


    Private WithEvents _restore As Restore
    Private WithEvents _attribute As clsAttribute

    ''' <summary>
    ''' Path of the backup copied into DBTemp. _bakInTemp holds the same path and is the one used
    ''' for the restore and the later delete.
    ''' </summary>
    Private _sourceInTemp As String
    Private _bakInTemp As String

    Public Property RunFromBatch As Boolean
    Public Property AutoRun As Boolean
    Public Property HideWithinProcess As Boolean
    Public Property LogID As String

    Public Property Atribute() As clsAttribute
        Get
            Return _attribute
        End Get
        Set(ByVal Value As clsAttribute)
            If Value IsNot Nothing Then
                _attribute = Value
            End If
        End Set
    End Property
    Public Sub Execute()
        ' When relocation is requested but DelejZmenuUmisteni returns False, the method returns
        ' without copying, restoring or reporting anything.
        If Atribute.ZmenaUmisteni Then
            If Not Atribute.DelejZmenuUmisteni(False) Then
                'změna umístění se nepovedla
                Return
            End If
        End If


        CopyFromSource()
        RunRestore()


        ' The steps above report failure by throwing, so this success report is reached only when
        ' none of them threw.
        If _autoRun And _hideWithinProcess Then
            Console.WriteLine("« success »")
        Else
            MsgBox("Obnova byla provedena.", MsgBoxStyle.Information, "Ukončení obnovy z archivu")
        End If
        If _runFromBatch Then
            Application.Exit()
        End If
    End Sub

    Private Sub CopyFromSource()
        ' Keeps the backup's file name and extension. For example, D:\zal\db.bak with DBTemp
        ' C:\tmp gives C:\tmp\db.bak.
        _sourceInTemp = IO.Path.Combine(_attribute.DBTemp, IO.Path.GetFileNameWithoutExtension(_attribute.backupPath) & IO.Path.GetExtension(_attribute.backupPath))

        RaiseEvent Inform("Mazání dočasných souborů ...")
        ' File.Copy without the overwrite flag throws when the target exists, so a leftover copy
        ' from an earlier run is deleted first.
        If IO.File.Exists(_sourceInTemp) Then
            IO.File.Delete(_sourceInTemp)
        End If

        RaiseEvent Inform("Probíhá kopírování dat ze záložního média ...")

        'kopie zálohy do temp
        IO.File.Copy(_attribute.backupPath, _sourceInTemp)

        RaiseEvent Inform("Ukončeno kopírování zálohy z disku ...")

        _bakInTemp = _sourceInTemp
    End Sub

    Private Sub RunRestore()
        _targetDbDataFile = String.Empty
        _targetDbLogFile = String.Empty

        RaiseEvent Inform("Probíhá obnova databáze ze zálohy ...")
        RaiseEvent ProcentHotovo("", 0)

        ' Order matters: the target file paths must be known before performRestore builds the
        ' relocation, and the temp copy is removed only after the restore has read it.
        detectDBAndFindDatabaseFiles()
        performRestore(_targetDbDataFile, _targetDbLogFile)
        deleteTempFile()
        fixUsersLogin()

        RaiseEvent Inform("Ukončena obnova databáze ze zálohy ...")
    End Sub

    Private Sub detectDBAndFindDatabaseFiles()
        Dim cntServer As ServerConnection = ConnectionTester.BuildConnectedConnectionOrThrow(_attribute, _autoRun, _hideWithinProcess, _logID)
        Dim Server = New Server(cntServer)
        Try

        ' The restore only replaces an existing database; a missing one is an error and is not
        ' created.
        If Not DbExists(Server, _attribute.DBName) Then
            Throw New InvalidOperationException("Na serveru nebyla nalezena databáze """ & _attribute.DBName & """. Databázi, prosím, nejprve vytvořte.")
        End If

        If Not tryFillTargetDbDataFiles(Server, _attribute.DBName) Then
            Throw New InvalidOperationException("Existující databáze obsahuje více než jeden datový soubor nebo více než jeden transakční log.")
        End If

        Finally
        Server = Nothing
        cntServer.ForceDisconnected()
        cntServer = Nothing
        End Try
    End Sub

    Private Function tryFillTargetDbDataFiles(server As Server, DatabaseName As String) As Boolean
        Dim db As Database = server.Databases.Item(DatabaseName)
        With db
            ' Accepts only one filegroup holding one file, plus exactly one log file. For example,
            ' PRIMARY with one .mdf plus one .ldf yields True, while a second filegroup or a
            ' second log file yields False.
            If .FileGroups.Count = 1 Then
                If .FileGroups.Item(0).Files.Count = 1 Then
                    _targetDbDataFile = Trim(.FileGroups.Item(0).Files.Item(0).FileName)

                    If .LogFiles.Count = 1 Then
                        _targetDbLogFile = Trim(.LogFiles.Item(0).FileName)
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End With
        db = Nothing

        Return True
    End Function

    Private Sub performRestore(strDataFile As String, strLogFile As String)
        Dim cntServer As ServerConnection = ConnectionTester.BuildConnectedConnectionOrThrow(_attribute, _autoRun, _hideWithinProcess, _logID)
        Dim server = New Server(cntServer)
        Try

        _restore = New Restore
        With _restore
            Dim resfile As BackupDeviceItem
            resfile = New BackupDeviceItem(_bakInTemp, DeviceType.File)
            .Devices.Add(resfile)

            RaiseEvent Inform("Probíhá verifikace zálohy...")
            ' A backup that fails SqlVerify stops the process before anything on the server is
            ' replaced, and SMO's message is carried in the exception.
            verifyBackup(_restore, server)
            RaiseEvent Inform("")

            .Database = _attribute.DBName

            moveRestoredDbFiles(server, _restore, strDataFile, strLogFile)

            RaiseEvent Inform("Probíhá obnova ze zálohy...")
            ' ReplaceDatabase is set so SQL Server lets the restore overwrite the existing
            ' database of this name.
            .ReplaceDatabase = True
            tryRestorings(_restore, server)
        End With
        Finally
            cntServer.ForceDisconnected()
        End Try
    End Sub

    Private Sub verifyBackup(restore As Restore, server As Server)
        Dim strError As String = String.Empty
        If Not restore.SqlVerify(server, strError) Then
            Throw New ApplicationException("Restore.SqlVerify failed, error message: " & strError)
        End If
    End Sub

    Private Sub tryRestorings(mobjRestore As Restore, SQLServer As Server)
' Label for the retry loop. Each Yes answer jumps back here and calls SqlRestore again with the
' same device and relocation settings.
retryRestore:
        Try
            mobjRestore.SqlRestore(SQLServer)
        Catch ex As Exception
            ' In a hidden auto-run the error is logged and written to the console.
            ' Application.Exit is requested, and the exception is still thrown so the caller
            ' stops.
            If _autoRun And _hideWithinProcess Then
                If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then AutoRunLogWriter.WriteError("clsRestore.tryRestorings", ex)
                Console.WriteLine("Error:" & ex.Message & ";")
                Application.Exit()
                Throw New ApplicationException("Restore.SqlRestore failed, error message: " & ex.ToString)
            Else
                Program.mainForm.TopMost = False
                Dim MsgTxt As String = "Při pokusu o obnovu databáze došlo k chybě:" & vbCrLf & ex.ToString() & vbCrLf & vbCrLf & "Přejete si pokus o obnovu zopakovat?" & vbCrLf & vbCrLf & "Pokud odpovíte ""Ano"", bude pokus opakován." & vbCrLf & "Pokud odpovíte ""Ne"", bude program ukončen."

                Dim uMsgResult As MsgBoxResult

                RaiseEvent Confirm(MsgTxt, vbYesNo + vbQuestion, uMsgResult)

                If uMsgResult = MsgBoxResult.Yes Then
                    GoTo retryRestore
                Else
                    Throw New ApplicationException("Restore.SqlRestore failed, error message: " & ex.ToString)
                End If
            End If
        End Try
    End Sub

    Private Sub deleteTempFile()
        Dim fileCollection As New FileCollection
        With fileCollection
            .QuietDeleteFile(_bakInTemp, New ErrorLogWriter)
        End With
    End Sub

    Private Sub fixUsersLogin()
        Dim cntServer As ServerConnection = ConnectionTester.BuildConnectedConnectionOrThrow(_attribute, _autoRun, _hideWithinProcess, _logID)
        Dim Server = New Server(cntServer)
        Try
        addMissingLogin(Server)
        ' Databases is refreshed so the freshly restored database is read anew before the stored
        ' procedure runs in it.
        Server.Databases.Refresh()
        ' sp_change_users_login with auto_fix links the database user of the given name to the
        ' server login of the same name. A restore can leave that user unlinked.
        Server.Databases(Atribute.DBName).ExecuteNonQuery("sp_change_users_login auto_fix, fenix")
        Finally
        Server = Nothing

        cntServer.ForceDisconnected()
        cntServer = Nothing
        End Try
    End Sub

    Private Sub addMissingLogin(server As Server)
        Try
            Dim newLogin As Login
            Dim loginExists As Boolean = False

            ' The login name is compared trimmed and lower-cased, so any casing of the name counts
            ' as existing.
            For Each newLogin In server.Logins
                If LCase(Trim(newLogin.Name)) = "fenix" Then
                    loginExists = True
                    Exit For
                End If
            Next

            If loginExists = False Then
                Dim msgResult As MsgBoxResult
                ' DefaultButton2 makes No the default answer, so creating the login needs an
                ' explicit Yes.
                RaiseEvent Confirm("Login ""fenix"" neexistuje. Přejete si jej nyní založit?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, msgResult)

                If msgResult = MsgBoxResult.Yes Then
                    newLogin = New Login
                    With newLogin
                        .Name = "fenix"
                        .ChangePassword("<PASSWORD_PLACEHOLDER>")
                        .LoginType = LoginType.SqlLogin
                    End With

                    server.Logins.Add(newLogin)
                    newLogin = Nothing
                End If
            End If

        Catch ex As Exception
            ' Errors here are shown and then swallowed, so fixUsersLogin still runs the mapping
            ' procedure afterwards.
            Program.mainForm.TopMost = False
            ShowRecoveredExceptionDialog(ex, "clsRestore.addMissingLogin", _autoRun, _hideWithinProcess, _logID)
        End Try
    End Sub

    Private Function DbExists(SQLServer As Server, DBName As String) As Boolean
        Dim InsDB As Database
        For Each InsDB In SQLServer.Databases
            ' Names compare case-insensitively; for example, "Sklad" matches "SKLAD".
            If UCase(InsDB.Name) = UCase(DBName) Then
                Return True
            End If
        Next InsDB

        Return False
    End Function
    Private Sub _restore_Complete(sender As Object, e As ServerMessageEventArgs) Handles _restore.Complete
        RaiseEvent Inform("Obnova databáze byla dokončena ...")
    End Sub

    ''' <summary>
    ''' Forwards SMO progress from the Restore object. For example, a PercentComplete of 40 becomes
    ''' ProcentHotovo with percent 40 and SMO's message.
    ''' </summary>
    Private Sub _restore_PercentComplete(sender As Object, e As PercentCompleteEventArgs) Handles _restore.PercentComplete
        RaiseEvent ProcentHotovo(e.Message, e.Percent)
    End Sub

    Private Sub moveRestoredDbFiles(server As Server, Restore As Restore, DataFile As String, LogFile As String)
        Dim dbData As New RelocateFile
        Dim dbLog As New RelocateFile

        ' ReadFileList returns one row per file in the backup. Type is "D" for data and "L" for
        ' log, and LogicalName is the name the relocation must match.
        Dim columns As DataTable = readFileListFromBackupFile(Restore, server)

        With Restore
            Dim dbDataNahrana As Boolean = False
            Dim dbLogNahrana As Boolean = False
            With columns
                Dim r As DataRow
                For Each r In .Rows
                    Select Case Trim(r.Item("Type").ToString())
                        Case "D"
                            ' A second data row means the backup has more data files than the
                            ' single target path can take. The code throws rather than map two
                            ' files onto one path.
                            If dbDataNahrana = False Then
                                'datový soubor nebyl dosud nahrán
                                dbData.LogicalFileName = Trim(r.Item("LogicalName").ToString())
                                'kopírování na cílové umístění datového souboru
                                dbData.PhysicalFileName = DataFile
                                dbDataNahrana = True

                            Else
                                'datový soubor již byl nahrán v předešlé iteraci --> zaklínit !
                                Throw New InvalidOperationException("Chyba: Záloha obsahuje databázi s více datovými soubory.")
                            End If

                        Case "L"
                            If dbLogNahrana = False Then
                                dbLog.LogicalFileName = Trim(r.Item("LogicalName").ToString())
                                'kopírování na cílové umístění transakčního logu
                                dbLog.PhysicalFileName = LogFile
                                dbLogNahrana = True
                            Else
                                'soubor transakčního logu již byl nahrán v předešlé iteraci --> zaklínit !
                                Throw New InvalidOperationException("Chyba: Záloha obsahuje databázi s více soubory transakčních logů.")
                            End If
                    End Select
                Next
            End With

            ' Both relocations are added after the loop, pointing the backup's logical files at
            ' the existing database's physical paths.
            .RelocateFiles.Add(dbData)
            .RelocateFiles.Add(dbLog)

        End With
    End Sub

    Private Function readFileListFromBackupFile(sqlRestore As Restore, sqlServer As Server) As DataTable
        Return sqlRestore.ReadFileList(sqlServer)
    End Function
End Class
