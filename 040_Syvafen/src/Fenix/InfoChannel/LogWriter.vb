' Writes error details to a text file in the temp directory. WriteErrorLog joins the function name
' and the exception text with a blank line between them and passes the result to
' WriteLogIntoTempFolder. If no temp directory is returned, nothing is written.
Option Explicit On
Option Infer Off

Namespace Fenix.InfoChannel

    Class LogWriter
        Friend Shared Sub WriteErrorLog(ByVal functionName As String, ByVal exceptionText As String)
            Dim details As String = functionName & ControlChars.CrLf & ControlChars.CrLf & exceptionText
            WriteLogIntoTempFolder(TextRoutines.LogFileName("Error"), details)
        End Sub

        Friend Shared Sub WriteLogIntoTempFolder(ByVal fileName As String, ByVal msgText As String)
            Dim tempDir As String = SystemRoutines.GetTempDir()
            If tempDir <> "" Then
                ' An existing file with the same name is overwritten, not appended to.
                Dim fs As New System.IO.StreamWriter(tempDir & "\" & fileName)
                fs.Write(msgText)
                fs.Close()
            End If
        End Sub

    End Class
End Namespace
