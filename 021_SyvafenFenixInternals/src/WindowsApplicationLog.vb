Option Explicit On
Option Strict On

''' <summary>
'''  slouží pro zápis důležitých událostí
''' </summary>
Public Class WindowsApplicationLog
    ''' <summary>
    ''' Zapíše událost do logu
    ''' </summary>
    ''' <param name="message">zpráva, která se zapíše</param>
    Public Sub WriteEvent(message As String, eventType As System.Diagnostics.EventLogEntryType)
        ' Exceptions end here and never reach the caller. WriteEntry registers the source if it
        ' does not exist yet, which needs administrative rights.
        Using Log As System.Diagnostics.EventLog = New System.Diagnostics.EventLog("Application")
            Try
                Log.Source = buildEvenSource()
                Log.WriteEntry(message, eventType)
            Catch e As Exception
                e.Data.Add("message", message)
            End Try
        End Using
    End Sub

    Private Function buildEvenSource() As String
        With Diagnostics.Process.GetCurrentProcess.MainModule
            ' The source combines module name and file version, so each file version writes under
            ' a separate source.
            Return .ModuleName & Space(1) & .FileVersionInfo.FileVersion.ToString
        End With
    End Function

End Class
