Imports System.IO

Namespace Fenix.InfoChannel
    ''' <summary>
    ''' Starts the helper program SyvafenFenixInfoConnector (in the Fenix folder) on the InfoChannel's
    ''' connection: the session (connection string, user and password, as SessionData reads it) goes to a
    ''' temporary file in hex, handed on as "-px &lt;file&gt;" like the quiet start of the Fenix programs.
    ''' </summary>
    Friend Class ConnectorSession

        Private Const InfoConnectorExe As String = "SyvafenFenixInfoConnector.exe"
        Private Shared _sessionFile As String = ""

        Friend Shared Function RunSyvafenFenixInfoConnector(ByVal conStrInfoChannel As String, ByVal showInfoList As Boolean) As Process
            CloseSession()
            _sessionFile = Path.Combine(SystemRoutines.GetTempDir(), "InfoConnector_" & Guid.NewGuid().ToString("N") & ".ses")
            File.WriteAllText(_sessionFile, SpolecneKlient.Starter.StringToHexaConvertor.TextToHexa(conStrInfoChannel & "|" & UserSettings.UserLogin & "|" & UserSettings.UserPassword))
            Return RunSyvafenFenixInfoConnectorWithExternalSession(_sessionFile, showInfoList)
        End Function

        Friend Shared Function RunSyvafenFenixInfoConnectorWithExternalSession(ByVal sessionFilePath As String, ByVal showInfoList As Boolean) As Process
            Dim exe As String = Path.Combine(New FenixFolders().FenixExeInstallPath, InfoConnectorExe)
            If Not File.Exists(exe) Then
                LogWriter.WriteErrorLog("ConnectorSession.RunSyvafenFenixInfoConnector", "Program " & exe & " nebyl nalezen")
                Return Nothing
            End If
            Return Process.Start(exe, "-px """ & sessionFilePath & """" & If(showInfoList, " -show", ""))
        End Function

        ''' <summary>
        ''' Removes the session file written for the helper program.
        ''' </summary>
        Friend Shared Sub CloseSession()
            If _sessionFile <> "" AndAlso File.Exists(_sessionFile) Then File.Delete(_sessionFile)
            _sessionFile = ""
        End Sub

    End Class
End Namespace
