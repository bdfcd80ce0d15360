' Makes sure the current user's vault server is reachable over the named pipe, starting it if
' needed. TryEnsureServerStarted pings first. If there is no answer, it finds the executable with
' ResolveServerPath, launches it hidden, and polls with WaitForServer until a ping succeeds or two
' seconds pass. Each ping that gets a reply also refreshes the shared ServerWasStartedFromVB6
' flag. SessionVaultClient reads that flag after a successful read to decide whether to shut the
' server down.
Imports Syvafen.Fenix.SpolecneKlient.Installation

Namespace Starter
    Friend Class ServerBootstrap
        ''' <summary>
        ''' Set by each TryPing that receives a reply: True when any '|'-separated token is exactly
        ''' "VB6". It keeps its last value when a ping fails before a reply arrives.
        ''' </summary>
        Friend Shared Property ServerWasStartedFromVB6 As Boolean = False

        Public Shared Function IsServerRunning() As Boolean
            If TryPing() Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns False with a message in error when the executable is missing, the launch throws,
        ''' or no ping answers within the wait.
        ''' </summary>
        Public Shared Function TryEnsureServerStarted(ByRef [error] As String) As Boolean
            [error] = Nothing
            ' Idempotent: if the server responds to PING, it is already up — done.
            If TryPing() Then Return True
            Dim serverPath = ResolveServerPath()
            If String.IsNullOrEmpty(serverPath) Then
                [error] = "Syvafen.Fenix.VaultServer.exe not found"
                Return False
            End If
            Try
                Dim psi As New ProcessStartInfo() With {
                    .FileName = serverPath,
                    .UseShellExecute = False,
                    .CreateNoWindow = True,
                    .WindowStyle = ProcessWindowStyle.Hidden
                }
                Process.Start(psi)
            Catch ex As Exception
                [error] = "Cannot start server: " & ex.Message
                Return False
            End Try
            ' Poll the pipe until the server responds or the budget is exhausted.
            If Not WaitForServer(2000) Then
                [error] = "Server did not start in time"
                Return False
            End If
            Return True
        End Function
        ''' <summary>
        ''' Success needs the first token to be exactly "OK". For example, "OK|VB6" succeeds and
        ''' sets the flag, while "ERR|VB6" fails but still sets it. Any exception, such as a pipe
        ''' connect timeout, counts as not running.
        ''' </summary>
        Private Shared Function TryPing(Optional timeoutMs As Integer = 500) As Boolean
            Try
                Dim resp = Wire.SendAndReceive("PING", timeoutMs)
                Dim tokens = resp.Split("|"c)
                ServerWasStartedFromVB6 = False
                For Each tok In tokens
                    If tok = "VB6" Then
                        ServerWasStartedFromVB6 = True
                        Exit For
                    End If
                Next
                Return tokens.Length >= 1 AndAlso Equals(tokens(0), "OK")
            Catch
                Return False
            End Try
        End Function
        Private Shared Function WaitForServer(totalTimeoutMs As Integer) As Boolean
            ' Each round is at most a 300 ms ping plus a 100 ms pause, so a 2000 ms budget gives
            ' at least about five attempts when pings time out.
            Dim deadline = Environment.TickCount + totalTimeoutMs
            While Environment.TickCount < deadline
                If TryPing(300) Then Return True
                Threading.Thread.Sleep(100)
            End While
            Return False
        End Function
        Private Shared Function ResolveServerPath() As String
            ' Primarily resolve from the Fenix install path.
            Dim fenixInstallPath = GetFenixInstallPath()
            ' Equals with Nothing is False for an empty string, so an empty install path still
            ' reaches Combine and yields a relative path.
            If Not Equals(fenixInstallPath, Nothing) Then
                Dim serverExe = System.IO.Path.Combine(fenixInstallPath, "Bin", "NET", "Syvafen.Fenix.VaultServer.exe")
                If IO.File.Exists(serverExe) Then Return serverExe
            End If

            ' Fallback to the default install location.
            Try
                Dim programFiles = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
                Dim fallbackPath = System.IO.Path.Combine(programFiles, "VELTETRA", "Fenix", "Bin", "NET", "Syvafen.Fenix.VaultServer.exe")
                If IO.File.Exists(fallbackPath) Then Return fallbackPath
            Catch
            End Try

            Try
                Dim dir = IO.Path.GetDirectoryName(New Uri(Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath)
                Dim p = IO.Path.Combine(dir, "Syvafen.Fenix.VaultServer.exe")
                If IO.File.Exists(p) Then Return p
            Catch
            End Try
            Try
                Dim dir = IO.Path.GetDirectoryName(Process.GetCurrentProcess().MainModule.FileName)
                Dim p = IO.Path.Combine(dir, "Syvafen.Fenix.VaultServer.exe")
                If IO.File.Exists(p) Then Return p
            Catch
            End Try
            Return String.Empty
        End Function
        Private Shared Function GetFenixInstallPath() As String
            ' An empty cached path triggers one detection pass before the value is read again.
            If InstallationTools.installedProductTargetPathFenix = String.Empty Then InstallationTools.DetectProductInstallState()
            Return InstallationTools.installedProductTargetPathFenix
        End Function
    End Class
End Namespace
