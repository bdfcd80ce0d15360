' Carries one request and one reply per connection over a named pipe. The pipe name contains the
' current Windows user's SID, so each user reaches a separate pipe.
Imports System.IO.Pipes
Imports System.Text

Namespace Starter
    Friend Class Wire
        Public Shared Function PipeNameForCurrentUser() As String
            Using ident = System.Security.Principal.WindowsIdentity.GetCurrent()
                ' Falls back to "NOSID" when no user SID is available.
                Dim sid = If(ident IsNot Nothing AndAlso ident.User IsNot Nothing, ident.User.Value, "NOSID")
                Return "Syvafen.Fenix.SessionVault." & sid
            End Using
        End Function
        Public Shared Function Escape(s As String) As String
            ' Only the structural chars are encoded:
            '   '|' -> '%7C'   (field separator in the wire protocol)
            '   CR  -> removed
            '   LF  -> '%0A'
            Return If(s Is Nothing, "", s).Replace("|", "%7C").Replace(Chr(13), "").Replace(Chr(10), "%0A")
        End Function
        Public Shared Function SendAndReceive(request As String, timeoutMs As Integer) As String
            Dim pipeName = PipeNameForCurrentUser()
            ' Connect throws if the pipe is not available within timeoutMs. The request is written
            ' as raw UTF-8 with no terminator or length prefix.
            Using cli As New NamedPipeClientStream(".", pipeName, PipeDirection.InOut, PipeOptions.None)
                cli.Connect(timeoutMs)
                Dim reqBytes = Encoding.UTF8.GetBytes(request)
                cli.Write(reqBytes, 0, reqBytes.Length)
                cli.Flush()
                Using ms As New IO.MemoryStream()
                    Dim buf = New Byte(16383) {}
                    Dim rd As Integer
                    ' Reads until Read returns 0, that is, until the server closes its end. Chunks
                    ' are joined before decoding, so a UTF-8 character split across 16 KB reads
                    ' still decodes correctly.
                    Do
                        rd = cli.Read(buf, 0, buf.Length)
                        If rd > 0 Then ms.Write(buf, 0, rd)
                    Loop While rd > 0
                    Return Encoding.UTF8.GetString(ms.ToArray())
                End Using
            End Using
        End Function
    End Class
End Namespace
