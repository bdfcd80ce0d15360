' Holds the id and nonce of one vault session on top of a SessionVaultClient, turning its
' exceptions into False, empty strings or silent no-ops. CreateSession generates a fresh nonce,
' ReadSession records the pair it is given, and CloseSession destroys the remembered session.
Namespace Starter
    Friend Class SessionVaultClientProperties
        Private mVaultClient As SessionVaultClient = New Starter.SessionVaultClient()
        Private _sessionId As String
        Private _nonce As String

        Public Function IsVaultServerAvailable() As Boolean
            Try
                mVaultClient.EnsureServer()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public ReadOnly Property SessionId As String
            Get
                Return _sessionId
            End Get
        End Property

        Public ReadOnly Property Nonce As String
            Get
                Return _nonce
            End Get
        End Property

        Public Sub CreateSession(data As String)
            ' Each session gets a new GUID as 32 hex digits. Both fields are cleared if creation
            ' throws, so SessionId is empty after a failure.
            _nonce = Guid.NewGuid().ToString("N")
            Try
                _sessionId = mVaultClient.CreateSession(data, 30, _nonce)
            Catch ex As Exception
                _nonce = String.Empty
                _sessionId = String.Empty
            End Try
        End Sub

        Public Function ReadSession(vsSessionId As String, vsNonce As String) As String
            _sessionId = vsSessionId
            _nonce = vsNonce

            Try
                Return mVaultClient.ReadSession(_sessionId, _nonce)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function

        Public Sub CloseSession()
            Try
                ' The fields are cleared only after a successful destroy; on failure they keep
                ' their old values.
                mVaultClient.DestroySession(_sessionId)
                _nonce = String.Empty
                _sessionId = String.Empty
            Catch
            End Try
        End Sub
    End Class
End Namespace
