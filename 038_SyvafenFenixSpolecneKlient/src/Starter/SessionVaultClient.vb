' Exposes the vault server's text protocol as calls that raise COMException on failure. Create,
' read and destroy each first ensure the server is up through ServerBootstrap. Each then sends one
' '|'-separated request through Wire and splits the reply. A first field of "OK" means success;
' otherwise the second field is an error code mapped by HResults and the third is the message.
' Payloads travel as Base64 of UTF-8 text.
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Starter
    Friend NotInheritable Class SessionVaultClient

        Public Sub EnsureServer()
            Dim [error] = String.Empty
            If Not ServerBootstrap.TryEnsureServerStarted([error]) Then Throw New COMException([error], HResults.E_FAIL)
        End Sub

        Public Function CreateSession(payloadPlainText As String, ttlSeconds As Integer, nonce As String) As String
            Dim [error] = String.Empty
            If Not ServerBootstrap.TryEnsureServerStarted([error]) Then Throw New COMException([error], HResults.E_FAIL)

            If String.IsNullOrEmpty(payloadPlainText) Then payloadPlainText = ""
            ' Out-of-range TTLs fall back to 30: for example, 0 or 301 become 30, while 300 is
            ' kept.
            If ttlSeconds <= 0 OrElse ttlSeconds > 300 Then ttlSeconds = 30
            If nonce Is Nothing Then nonce = ""
            ' Base64 output never contains '|' or line breaks, so only the nonce needs
            ' Wire.Escape.
            Dim b64 = Convert.ToBase64String(Encoding.UTF8.GetBytes(payloadPlainText))
            Dim resp = Wire.SendAndReceive(
                "CREATE|" & ttlSeconds.ToString() & "|" & Wire.Escape(nonce) & "|" & b64, 3000)
            Dim parts = resp.Split("|"c)
            If parts.Length >= 1 AndAlso Equals(parts(0), "OK") Then
                If parts.Length >= 2 Then Return parts(1)
                Throw New COMException("Malformed OK response", HResults.E_FAIL)
            Else
                ' 9 is used when the reply has a single field. An unparsable second field makes
                ' TryParse set 0 instead, and both map to E_FAIL. For example, "ERR|4|bad" raises
                ' message "bad" with code 4's HRESULT.
                Dim code As Integer = 9
                If parts.Length >= 2 Then Integer.TryParse(parts(1), code)
                Throw New COMException(If(parts.Length >= 3, parts(2), "error"), HResults.MapCode(code))
            End If
        End Function

        Public Function ReadSession(sessionId As String, nonce As String) As String
            If String.IsNullOrEmpty(sessionId) Then Throw New COMException("sessionId empty", HResults.E_FAIL)
            Dim [error] = String.Empty
            If Not ServerBootstrap.TryEnsureServerStarted([error]) Then Throw New COMException([error], HResults.E_FAIL)
            If Equals(nonce, Nothing) Then nonce = ""
            Dim resp = Wire.SendAndReceive("READ|" & sessionId & "|" & Wire.Escape(nonce), 3000)
            Dim parts = resp.Split("|"c)
            If parts.Length >= 1 AndAlso Equals(parts(0), "OK") Then
                If parts.Length >= 2 Then
                    Dim bytes = Convert.FromBase64String(parts(1))
                    ' The flag comes from the ping done inside TryEnsureServerStarted above.
                    ' Shutdown errors are swallowed so that the decoded payload is still returned.
                    If ServerBootstrap.ServerWasStartedFromVB6 Then
                        Try
                            ShutdownServer()
                        Catch
                        End Try
                    End If
                    Return Encoding.UTF8.GetString(bytes)
                End If
                Throw New COMException("Malformed OK response", HResults.E_FAIL)
            Else
                Dim code As Integer = 9
                If parts.Length >= 2 Then Integer.TryParse(parts(1), code)
                Throw New COMException(If(parts.Length >= 3, parts(2), "error"), HResults.MapCode(code))
            End If
        End Function

        Public Sub DestroySession(sessionId As String)
            If String.IsNullOrEmpty(sessionId) Then Throw New COMException("sessionId empty", HResults.E_FAIL)
            Dim [error] = String.Empty
            If Not ServerBootstrap.TryEnsureServerStarted([error]) Then Throw New COMException([error], HResults.E_FAIL)
            Dim resp = Wire.SendAndReceive("DESTROY|" & sessionId, 2000)
            Dim parts = resp.Split("|"c)
            If Not (parts.Length >= 1 AndAlso Equals(parts(0), "OK")) Then
                Dim code As Integer = 9
                If parts.Length >= 2 Then Integer.TryParse(parts(1), code)
                Throw New COMException(If(parts.Length >= 3, parts(2), "error"), HResults.MapCode(code))
            End If
        End Sub

        Public Sub ShutdownServer()
            ' Returns quietly when no ping succeeds, so it never launches a server just to stop
            ' it.
            If Not ServerBootstrap.IsServerRunning Then Exit Sub
            Dim resp = Wire.SendAndReceive("SHUTDOWN", 2000)
            Dim parts = resp.Split("|"c)
            ' Unlike the other calls, success here needs exactly one field, so "OK|extra" is
            ' raised as an error.
            If Not (parts.Length = 1 AndAlso Equals(parts(0), "OK")) Then
                Dim code As Integer = 9
                If parts.Length >= 2 Then Integer.TryParse(parts(1), code)
                Throw New COMException(If(parts.Length >= 3, parts(2), "error"), HResults.MapCode(code))
            End If
        End Sub
    End Class
End Namespace
