Option Strict On

Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Collections.Specialized

''' <summary>
''' Execute runs the backup in three steps: an optional integrity check, an SMO backup into the temp
''' folder, and a move of that file to the target. Progress and questions go out through the Inform,
''' ProcentHotovo and Confirm events.
''' </summary>
Friend Class clsBackUp
    Private Const className As String = "clsBackup"

    ''' <summary>
    ''' Supplies every setting the backup uses. Execute dereferences it without a Nothing check, so
    ''' it must be assigned beforehand.
    ''' </summary>
    Private WithEvents _attribute As clsAttribute

    ''' <summary>
    ''' The connection and server exist only between connect and disconnect; disconnect sets both
    ''' back to Nothing.
    ''' </summary>
    Private WithEvents _connection As ServerConnection
    Private WithEvents _server As Server
    Private WithEvents _backup As Backup
    ''' <summary>
    ''' Set by buildAndExecuteBackup and read by CopyBackupOnSource, so the backup must run before
    ''' the copy.
    ''' </summary>
    Private _bakFile As String
    Private _runFromBatch As Boolean
    ''' <summary>
    ''' Handlers answer by assigning uMsgResult. With no handler, the value stays whatever the
    ''' caller preset.
    ''' </summary>
    Public Event Confirm(ByVal sMessage As String, ByVal uMsgType As MsgBoxStyle, ByRef uMsgResult As MsgBoxResult)
    Public Event Inform(ByVal sAction As String)
    Public Event ProcentHotovo(ByVal Zprava As String, ByVal ProcentHotovo As Integer)

    ''' <summary>
    ''' When both AutoRun and HideWithinProcess are True, results go to the console and the
    ''' AutoRunLogWriter log instead of message boxes.
    ''' </summary>
    Private _autoRun As Boolean
    Public Property RunFromBatch() As Boolean
        Get
            RunFromBatch = _runFromBatch
        End Get
        Set(ByVal value As Boolean)
            _runFromBatch = value
        End Set
    End Property
    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Ý
    Public Property AutoRun As Boolean
        Get
            AutoRun = _autoRun
        End Get
        Set(ByVal Value As Boolean)
            _autoRun = Value
        End Set
    End Property
    Private _hideWithinProcess As Boolean
    ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -Ý
    Public Property HideWithinProcess As Boolean
        Get
            HideWithinProcess = _hideWithinProcess
        End Get
        Set(ByVal Value As Boolean)
            _hideWithinProcess = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed to AutoRunLogWriter.SetUpLoggingForProcess whenever an unattended run logs a warning
    ''' or error.
    ''' </summary>
    Private _logID As String
    Public Property LogID As String
        Get
            LogID = _logID
        End Get
        Set(ByVal Value As String)
            _logID = Value
        End Set
    End Property
    '*******************************************************************************Ý
    '*******************************************************************************
    ' Property         : Atribute
    '
    ' Date of creation : 04.10.2011 14:15:09
    '
    ' Purpose : Závislosti při zápisu a čtení atributů přidané ručně.
    '
    '*******************************************************************************Ý
    Public Property Atribute() As clsAttribute
        Get
            Atribute = _attribute
        End Get
        Set(ByVal Value As clsAttribute)
            ' Assigning Nothing is ignored, so the previous attribute object is kept.
            If Not Value Is Nothing Then
                _attribute = Value
            End If
        End Set
    End Property

    Public Sub Execute()
        ' If DelejZmenuUmisteni(True) returns False, the whole backup stops before anything else
        ' runs.
        If _attribute.ZmenaUmisteni Then
            If _attribute.DelejZmenuUmisteni(True) = False Then Exit Sub
        End If

        ' Compares the folder of backupPath with DBTemp, ignoring case and surrounding spaces. The
        ' .bak file is built in DBTemp and then moved into the backup folder, so the two folders
        ' must differ.
        If UCase(Trim(Path.GetDirectoryName(_attribute.backupPath))) = UCase(Trim(_attribute.DBTemp)) Then
            Dim sStop As String = "Adresář umístění zálohy a pomocný adresář nemohou být stejné!"
            If (_autoRun And _hideWithinProcess) Then
                If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then
                    AutoRunLogWriter.WriteVarning("clsBackUp.Execute: " & sStop)
                End If
                Console.WriteLine("Stop:" & sStop)
                Exit Sub
            Else
                MsgBox(sStop, MsgBoxStyle.Information, "Fenix")
                Exit Sub
            End If
        End If

        ' Start the actions of the class
        Me.StartValidate()
        Me.CreateBackup()
        Me.CopyBackupOnSource()

        If (_autoRun And _hideWithinProcess) Then
            Console.WriteLine("« success »")
        Else
            ' The main form is made topmost only while the message box is shown, then reset.
            Program.mainForm.TopMost = True
            MsgBox("Záloha byla vytvořena a uložena", MsgBoxStyle.Information, "Ukončení zálohování")
            Program.mainForm.TopMost = False
        End If
        ' A batch run ends the application once the backup has been saved.
        If _runFromBatch Then
            System.Windows.Forms.Application.Exit()
        End If
    End Sub

    Private Sub StartValidate()
        Dim sMessage As String
        Dim uMbTlacitka As MsgBoxStyle
        Dim uMbOdpoved As MsgBoxResult

        ' Skip the validation
        ' ........................................................................ 
        If _attribute.PreskocitValidaci Then
            sMessage = "Nyní můžete přeskočit kontrolu databáze." & ControlChars.CrLf & _
                       "Bez provedení kontroly může dojít k archivaci porušené databáze, která nebude použitelná pro pozdější obnovu." & _
                       ControlChars.CrLf & ControlChars.CrLf & _
                       "Opravdu si přejete přeskočit kontrolu databáze?"

            uMbTlacitka = MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or _
                         MsgBoxStyle.DefaultButton2
            ' Preset to No, so the check still runs if no Confirm handler changes the answer. Only
            ' an explicit Yes skips validation.
            uMbOdpoved = MsgBoxResult.No
            RaiseEvent Confirm(sMessage, uMbTlacitka, uMbOdpoved)
            If uMbOdpoved = MsgBoxResult.No Then
                ExecuteStartValidate()
            End If
        Else
            ExecuteStartValidate()
        End If
    End Sub

    ''' <summary>
    ''' Runs CheckTables without repair and without informational messages. The body runs only when
    ''' no server object is currently open.
    ''' </summary>
    Private Sub ExecuteStartValidate()
        Dim oDB As Database
        Dim oDBCC As StringCollection = Nothing
        Dim ex As Exception = Nothing

        RaiseEvent Inform("Probíhá test integrity databáze, který může chvíli trvat ...")

        If _server Is Nothing Then
            oDB = GetConnectedDb()
            Try
                oDBCC = oDB.CheckTables(RepairType.None, RepairOptions.NoInformationMessages)
            Catch eEx As Exception
                Program.mainForm.TopMost = False
                ' The exception is kept rather than rethrown, so that disconnect runs before
                ' resolveVerifyDb raises it. An exception from GetConnectedDb itself is not caught
                ' here.
                ex = eEx
            End Try
            oDB = Nothing
            disconnect()
            resolveVerifyDb(ex, oDBCC)

            ' Reached only when resolveVerifyDb returns without throwing.
            RaiseEvent Inform("Test integrity proběhl v pořádku ...")
        End If
    End Sub

    ''' <summary>
    ''' Opens a new connection each time. The caller is responsible for calling disconnect
    ''' afterwards.
    ''' </summary>
    Private Function GetConnectedDb() As Database
        connect()
        Return _server.Databases(_attribute.DBName)
    End Function

    Private Sub connect()
        With _attribute
            ' ConnectionTester either returns a connected ServerConnection or throws, so _server
            ' is created only on success.
            _connection = ConnectionTester.BuildConnectedConnectionOrThrow(_attribute, _autoRun, _hideWithinProcess, _logID)
            _server = New Server(_connection)
        End With
    End Sub

    ''' <summary>
    ''' Clears the server first and calls Disconnect only on an existing connection, so repeated
    ''' calls do nothing extra.
    ''' </summary>
    Private Sub disconnect()
        _server = Nothing

        If Not _connection Is Nothing Then
            _connection.Disconnect()
        End If

        _connection = Nothing
    End Sub

    ''' <summary>
    ''' An exception from CheckTables becomes an InvalidOperationException with the original as
    ''' inner exception. Otherwise, any returned line is treated as an error and listed in the
    ''' message.
    ''' </summary>
    Private Shared Sub resolveVerifyDb(ByVal dbDamagedException As Exception, ByVal verifyResult As StringCollection)
        If Not dbDamagedException Is Nothing Then
            Throw New InvalidOperationException( _
                "Při kontole integrity databáze došlo k chybě.", _
                dbDamagedException)
        End If

        If verifyContainsError(verifyResult) Then
            With New TextBuilder()
                .Append("Při kontole integrity databáze došlo k chybě.", 0)
                .AppendLine("Výsledky kontroly databáze:", 0)
                .AppendParagraph(verifyResultsToString(verifyResult), 1)
                Throw New InvalidOperationException(.ToString())
            End With
        End If
    End Sub

    ''' <summary>
    ''' A Nothing collection counts as no error; any entry at all counts as an error.
    ''' </summary>
    Private Shared Function verifyContainsError(ByVal verifyResult As StringCollection) As Boolean
        If verifyResult Is Nothing Then
            Return False
        Else
            Return verifyResult.Count > 0
        End If
    End Function

    ''' <summary>
    ''' Joins the entries one per line; Nothing gives an empty string.
    ''' </summary>
    Private Shared Function verifyResultsToString(ByVal verifyResult As StringCollection) As String
        Dim e As StringEnumerator
        Dim str As String
        Dim builder As Text.StringBuilder

        If verifyResult Is Nothing Then
            Return String.Empty
        End If

        builder = New Text.StringBuilder()
        e = verifyResult.GetEnumerator()

        While e.MoveNext()
            str = e.Current
            builder.AppendLine(str)
        End While

        Return builder.ToString()
    End Function

    '*******************************************************************************Ý
    '*******************************************************************************
    ' Method          : CreateBackup
    '
    ' Date            : 17.03.2008
    '
    ' Purpose of the method: Funkce pro vytváření zálohy
    '
    '*******************************************************************************Ý
    Private Sub CreateBackup()
        RaiseEvent Inform("Probíhá vytvoření zálohy ...")

        ' The temp files are deleted both before the backup and again after the move in
        ' CopyBackupOnSource.
        TempFilesDeleter.Delete(_attribute)

        ' Finally closes the connection even when the backup throws.
        Try
            connect()
            buildAndExecuteBackup()

            RaiseEvent Inform("Záloha byla vytvořena ...")
        Finally
            disconnect()
        End Try
    End Sub

    Private Sub buildAndExecuteBackup()
        Try
            ' Set paramaters of BACKUP
            _backup = New Backup()
            Dim sbackUpFile As String

            With _backup
                .Action = BackupActionType.Database
                .Database = _attribute.DBName
                ' The file is named after the database inside the temp folder. For example, DBTemp
                ' "C:\Temp" with DBName "abc" gives "C:\Temp\abc.bak".
                _bakFile = Path.Combine(_attribute.DBTemp, _attribute.DBName & ".bak")
                .Devices.Add(New BackupDeviceItem(_bakFile, DeviceType.File))
                sbackUpFile = _bakFile

                ' Initialize=True overwrites any backup sets already in the file instead of
                ' appending to it.
                .Initialize = True
                .BackupSetName = "Zaloha " & _attribute.DBName
                .BackupSetDescription = ("Datum a cas: " & Now.ToString("dd.MM.yyyy HH:mm:ss"))
                ' The registry value written below holds the file path, "; ", and this
                ' description. It is written only after SqlBackup returns.
                sbackUpFile = sbackUpFile & "; " & .BackupSetDescription

            End With
            _backup.SqlBackup(_server)

            ApplicationRegistry.WriteValue("PosledniZalohovani", sbackUpFile, "")
        Catch eExc As Exception
            ' In unattended mode, the error is logged, written to the console with "Error:", and
            ' an application exit is requested. In both modes the exception is rethrown, so
            ' CreateBackup and Execute stop.
            If (_autoRun And _hideWithinProcess) Then
                ' 2007.02.19 126396
                If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then
                    AutoRunLogWriter.WriteError("clsBackUp.buildAndExecuteBackup", eExc)
                End If
                Console.WriteLine("Error:" & eExc.Message & ";")
                System.Windows.Forms.Application.Exit()
            Else
                MsgBox("Došlo k chybě při pokusu o provedení zálohy datatabáze: " & ControlChars.CrLf & ControlChars.CrLf & eExc.Message, MsgBoxStyle.Exclamation)
            End If
            Throw
        Finally
            ' Assigning Nothing to the WithEvents field also unhooks the Complete and
            ' PercentComplete handlers.
            _backup = Nothing
        End Try
    End Sub

    '*******************************************************************************Ý
    '*******************************************************************************
    ' Method          : CopyBackupOnSource
    '
    ' Date            : 07.03.2008
    '
    ' Purpose of the method: Funkce kopíruje bak soubor s daty do nastaveného umístění          
    '*******************************************************************************Ý
    Private Sub CopyBackupOnSource()
        Dim sBakFile As String
        Dim sMsg As String
        Dim uMbOdpoved As MsgBoxResult

        RaiseEvent Inform("Probíhá uložení dat na disk ...")
        sBakFile = _bakFile
        If File.Exists(sBakFile) = False Then
            Throw New FileNotFoundException("Soubor zálohy v TEMP adresáři neexistuje.", sBakFile)
        End If
        'HOTFIX 324803
        Dim destinationPath As String = Path.Combine(Path.GetDirectoryName(_attribute.backupPath), Path.GetFileNameWithoutExtension(_attribute.backupPath) & _attribute.BackupFileExtension)

        ' Repeats until the target name is free. Yes deletes the existing file. No asks whether to
        ' try again, and a second No throws; otherwise the loop checks the path again, for example
        ' after the user has moved the file.
        While File.Exists(destinationPath)
            sMsg = "Soubor " & ControlChars.CrLf & destinationPath & ControlChars.CrLf & "již existuje." & _
                   ControlChars.CrLf & ControlChars.CrLf & "Opravdu přepsat existující soubor novým obsahem?"
            RaiseEvent Confirm(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, uMbOdpoved)

            If MsgBoxResult.Yes = uMbOdpoved Then
                File.Delete(destinationPath)
            Else
                sMsg = "Pokud nechcete existující soubor " & ControlChars.CrLf & destinationPath & ControlChars.CrLf & _
                       "přepsat, přejmenujte jej nebo jej přesuňte do jiné složky." & ControlChars.CrLf & ControlChars.CrLf & _
                       "Chcete opakovat uložení zálohy do cílového souboru?"
                RaiseEvent Confirm(sMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, uMbOdpoved)
                If uMbOdpoved = MsgBoxResult.No Then
                    Throw New InvalidOperationException("Uložení zálohy do cílového souboru bylo přerušeno.")
                End If
            End If
        End While

        ' The file is moved rather than copied, so the temp .bak no longer exists afterwards.
        moveFile(sBakFile, destinationPath)

        RaiseEvent Inform("Mazání dočasných souborů ...")
        TempFilesDeleter.Delete(_attribute)

        RaiseEvent Inform("Záloha byla uložena ...")
    End Sub

    Private Sub moveFile(ByVal source As String, ByVal destination As String)
        Const procedureName As String = "moveFile"

        ' Err_ handles errors raised before the loop starts. Once Resume Next takes effect, move
        ' failures are collected in lastFailure instead.
        On Error GoTo Err_

        RaiseEvent Inform("Kopírování zálohy do cílového adresáře ...")

        Dim blnLoop As Boolean = True
        Dim lastFailure As New ErrData()

        Do Until blnLoop = False
            ' Resume Next keeps a failing File.Move from jumping to Err_. The error stays in Err,
            ' where FillWithCurrentErr reads it.
            On Error Resume Next
            File.Move(source, destination)
            lastFailure.FillWithCurrentErr()

            ' An error number of 0 means the move succeeded.
            If Me.moveSucceeded(lastFailure) Then
                Exit Do
            End If

            If Me.moveAborted(lastFailure, destination) Then
                ' Turning off error handling lets RaiseAsInternalError reach the caller instead of
                ' Err_.
                On Error GoTo 0
                lastFailure.RaiseAsInternalError(className & "." & procedureName _
                    , "destination: """ & destination & """")
            End If

            blnLoop = True
        Loop

        Exit Sub
Err_:
        With New UnexpectedError()
            Call .RaiseCurrentErrorAsUnexpected(className & "." & procedureName _
                    , "destination: """ & destination & """")
        End With
    End Sub

    Private Function moveSucceeded(ByVal failure As ErrData) As Boolean
        Return failure.number = 0
    End Function

    ''' <summary>
    ''' Returns True for any answer other than Retry. On Retry it returns the default, False, and
    ''' moveFile tries again.
    ''' </summary>
    Private Function moveAborted(ByVal failure As ErrData, ByVal destination As String) As Boolean
        Const procedureName As String = "moveAborted"

        On Error GoTo Err_
        If MsgBoxResult.Retry <> Me.moveRetryMsgBox(failure, destination) Then
            Return True
        End If

        Exit Function
Err_:
        With New UnexpectedError()
            Call .SaveCurrentError()
            Call .RaiseSavedErrorAsUnexpected(className & "." & procedureName, "")
        End With
    End Function

    Private Function moveRetryMsgBox(ByVal failure As ErrData, ByVal destination As String) As MsgBoxResult
        Dim sMsg As String

        ' The mode is taken from Program.mainForm's AutoRun and HideWithinProcess flags, not from
        ' this class's own fields.
        If (Program.mainForm.AutoRun And Program.mainForm.HideWithinProcess) Then
            sMsg = "Při kopírování souboru zálohy do cílového umístění došlo k chybě. Pravděpodobně je málo místa na cílovém zařízení."
            If AutoRunLogWriter.SetUpLoggingForProcess(_logID) Then
                AutoRunLogWriter.WriteVarning("clsBackUp.moveRetryMsgBox: " & sMsg)
            End If
            Console.WriteLine("Stop:" & sMsg)
            ' Abort makes moveAborted return True, so moveFile raises the stored failure.
            moveRetryMsgBox = MsgBoxResult.Abort
            System.Windows.Forms.Application.Exit()
        Else
            sMsg = "Při kopírování souboru zálohy do cílového umístění došlo k chybě." & ControlChars.CrLf & _
                    "Pravděpodobně je málo místa na cílovém zařízení." & ControlChars.CrLf & _
                    "Pokud si místo vytvoříte, můžete pokus opakovat jinak bude zálohování přerušeno." & _
                    ControlChars.CrLf & ControlChars.CrLf & New String("-"c, 60) & ControlChars.CrLf & ControlChars.CrLf & _
                    "(Chyba kopírování: " & failure.ToString() & "; cíl: """ & destination & """)"

            moveRetryMsgBox = MsgBox(sMsg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.OkCancel, _
                    "Chyba kopírování")
        End If
    End Function

    Private Sub _backup_Complete(ByVal sender As Object, ByVal e As ServerMessageEventArgs) Handles _backup.Complete
        RaiseEvent Inform("Záloha byla vytvořena...")
    End Sub
    Private Sub _backup_PercentComplete(ByVal sender As Object, ByVal e As PercentCompleteEventArgs) Handles _backup.PercentComplete
        ' Passes SMO's progress message and percentage straight through to listeners.
        RaiseEvent ProcentHotovo(e.Message, e.Percent)
    End Sub
End Class
