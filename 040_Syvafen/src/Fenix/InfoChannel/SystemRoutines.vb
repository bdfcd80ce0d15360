Imports System.IO
Imports System.Xml.Serialization

Namespace Fenix.InfoChannel
    ''' <summary>
    ''' The InfoChannel's process-wide routines: the feed download on a timer (GlobalSettings.URI and FileName,
    ''' every GlobalSettings.Periodicity days after LastCheck, then the category cleaning), the timer that refreshes the host's counter of
    ''' new messages, the temp folder, and the helper program SyvafenFenixInfoConnector's process.
    ''' </summary>
    Friend Class SystemRoutines

        Private Const InfoConnectorProcessName As String = "SyvafenFenixInfoConnector"
        Private Const DownloadCheckMinutes As Integer = 10
        Private Const UserStateMinutes As Integer = 1

        Private Shared WithEvents _downloadTimer As Timer
        Private Shared WithEvents _userStateTimer As Timer

        ''' <summary>
        ''' The connector whose store, settings and counter event the timers use.
        ''' </summary>
        Friend Shared Property FenixInfoConnect As FenixInfoConnect

        Friend Shared Property RunningDownload As Boolean

        Friend Shared Sub InitializeDownloadTimer(ByVal start As Boolean)
            If _downloadTimer Is Nothing Then _downloadTimer = New Timer() With {.Interval = DownloadCheckMinutes * 60000}
            If start Then _downloadTimer.Start()
        End Sub

        Friend Shared Sub StopDownloadTimer()
            If _downloadTimer IsNot Nothing Then _downloadTimer.Stop()
        End Sub

        Friend Shared Sub InitializeUserStateActualizeTimer()
            If _userStateTimer Is Nothing Then _userStateTimer = New Timer() With {.Interval = UserStateMinutes * 60000}
            StartUserStateActualizeTimer()
        End Sub

        Friend Shared Sub StartUserStateActualizeTimer()
            If _userStateTimer IsNot Nothing Then _userStateTimer.Start()
        End Sub

        Friend Shared Sub StopUserStateActualizeTimer()
            If _userStateTimer IsNot Nothing Then _userStateTimer.Stop()
        End Sub

        ''' <summary>
        ''' Reads the feed at GlobalSettings.URI &amp; GlobalSettings.FileName (http(s) or file).
        ''' </summary>
        Friend Shared Function DownloadChannel() As HeliosFenixInfoChannel
            Using client As New Net.WebClient(), stream As Stream = client.OpenRead(GlobalSettings.URI & GlobalSettings.FileName)
                Return DirectCast(New XmlSerializer(GetType(HeliosFenixInfoChannel)).Deserialize(stream), HeliosFenixInfoChannel)
            End Using
        End Function

        Private Shared Sub DownloadTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _downloadTimer.Tick
            If RunningDownload OrElse FenixInfoConnect Is Nothing Then Exit Sub
            If GlobalSettings.LastCheck.HasValue AndAlso GlobalSettings.LastCheck.Value.AddDays(GlobalSettings.Periodicity) > Now Then Exit Sub
            RunningDownload = True
            Try
                Dim persistor As New InfoChannelDataPersistor()
                If persistor.SaveChannelData(FenixInfoConnect.ConStrInfoChannel, DownloadChannel()) Then
                    GlobalSettings.LastCheck = Now
                    ' categories merged or dropped by the feed are cleaned from the store
                    Call New DataCategoryCleaning(FenixInfoConnect.ConStrInfoChannel).DoCleanCategories()
                    UserStateTimer_Tick(sender, e)
                End If
            Catch ex As Exception
                LogWriter.WriteErrorLog("SystemRoutines.DownloadTimer_Tick", ex.ToString())
            Finally
                RunningDownload = False
                FenixInfoConnect.CheckWaitingForCloseApp()
            End Try
        End Sub

        Private Shared Sub UserStateTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _userStateTimer.Tick
            If FenixInfoConnect Is Nothing Then Exit Sub
            Try
                FenixInfoConnect.RaiseEventMessageCounterActualized(FenixInfoConnect.GetNewMessageCount())
            Catch ex As Exception
                LogWriter.WriteErrorLog("SystemRoutines.UserStateTimer_Tick", ex.ToString())
            End Try
        End Sub

        Friend Shared Function GetTempDir() As String
            Return Path.GetTempPath().TrimEnd(Path.DirectorySeparatorChar)
        End Function

        ''' <summary>
        ''' Brings the window (the message list) to the front.
        ''' </summary>
        Friend Shared Sub SetForegroundWindow(ByVal hWnd As IntPtr)
            Dim frm As Form = TryCast(Control.FromHandle(hWnd), Form)
            If frm IsNot Nothing Then frm.Activate()
        End Sub

        ''' <summary>
        ''' True when the helper program started before is still running.
        ''' </summary>
        Friend Shared Function ActivateInfoConnectorProcess(ByVal infoConnector As Process) As Boolean
            If infoConnector Is Nothing Then Return False
            Try
                Return Not infoConnector.HasExited
            Catch ex As InvalidOperationException
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The helper program already running in this session, or Nothing.
        ''' </summary>
        Friend Shared Function GetRunningInfoConnector(ByVal message As UInteger) As Process
            Dim sessionId As Integer = Process.GetCurrentProcess().SessionId
            Return Process.GetProcessesByName(InfoConnectorProcessName).FirstOrDefault(Function(p) p.SessionId = sessionId)
        End Function

        Friend Shared Sub CloseRunningInfoConnectorForce()
            Dim running As Process = GetRunningInfoConnector(0UI)
            If running IsNot Nothing Then running.Kill()
        End Sub

        Friend Shared Sub CloseRunningInfoConnectorFriendly()
            Dim running As Process = GetRunningInfoConnector(0UI)
            If running IsNot Nothing Then running.CloseMainWindow()
        End Sub

    End Class
End Namespace
