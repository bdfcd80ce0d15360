' Opens SMO connections to the SQL Server named in a clsAttribute, using either Windows
' authentication or the stored admin name and password. BuildConnectedConnectionOrThrow fills a
' ServerConnection and calls tryConnectRetryWithDialogOrThrow in a loop. The loop ends when a
' connect succeeds, when the user declines a retry, or when a hidden auto-run kills the process.
' The two instance checks call it, disconnect at once and turn any exception into False. One of
' them only logs; the other shows a dialog.
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports Syvafen.Fenix.Internals

Friend Class ConnectionTester
    ''' <summary>
    ''' Returns True only if a connection can be opened. Any failure, including the user declining a
    ''' retry, is written to the error log as ignored and yields False.
    ''' </summary>
    Public Function IsConnectionValid(settings As clsAttribute, AutoRun As Boolean, HideWithinProcess As Boolean, LogID As String) As Boolean
        Try
            Dim cntServer As ServerConnection = BuildConnectedConnectionOrThrow(settings, AutoRun, HideWithinProcess, LogID)
            cntServer.Disconnect()

            Return True
        Catch ex As Exception
            Program.mainForm.TopMost = False
            Dim logger As New ErrorLogWriter
            logger.WriteIgnoredError("ConnectionTester.IsConnectionValid", ex)
            Return False
        End Try
    End Function

    Public Function IsConnectionValidWithDialog(settings As clsAttribute, AutoRun As Boolean, HideWithinProcess As Boolean, LogID As String) As Boolean
        Try
            BuildConnectedConnectionOrThrow(settings, AutoRun, HideWithinProcess, LogID).Disconnect()

            ' The success message appears only in an interactive run; with AutoRun or
            ' HideWithinProcess set, the check stays silent.
            If Not AutoRun And Not HideWithinProcess Then
                MsgBox("Připojení k """ & settings.ServerName & """ účtem """ & settings.ResolvedLogin & """ proběhlo v pořádku.", MsgBoxStyle.Information, "Test připojení")
            End If

            Return True
        Catch ex As Exception
            Program.mainForm.TopMost = False
            ShowRecoveredExceptionDialog(ex, "Připojení k """ & settings.ServerName & """ účtem """ & settings.ResolvedLogin & """", AutoRun, HideWithinProcess, LogID)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns a connection that is already open; the caller owns it and must disconnect it. Errors
    ''' from Connect other than ConnectionException are not caught below and reach the caller
    ''' unchanged.
    ''' </summary>
    Public Shared Function BuildConnectedConnectionOrThrow(settings As clsAttribute, AutoRun As Boolean, HideWithinProcess As Boolean, LogID As String) As ServerConnection
        Dim cntInfo As New ServerConnection
        Dim usedLogin As String

        With settings
            cntInfo.ServerInstance = .ServerName
            ' Nutno nastavit, jinak by to zkoušelo připojit jako původní databáze z backupu.
            cntInfo.DatabaseName = "master"

            ' With Windows authentication no login or password is set. usedLogin takes the current
            ' Windows account and is used only in error messages.
            If .UseWindowsAccount Then
                cntInfo.LoginSecure = True

                usedLogin = settings.CurrentWindowsAccount
            Else
                cntInfo.LoginSecure = False
                cntInfo.Login = .Admin
                cntInfo.Password = .Pwd

                usedLogin = .Admin
            End If

            ' The empty loop body is intended: each False from the helper means the user asked to
            ' retry, so Connect is attempted again on the same object.
            While Not tryConnectRetryWithDialogOrThrow(.ServerName, usedLogin, cntInfo, AutoRun, HideWithinProcess, LogID)
            End While
        End With

        Return cntInfo
    End Function

    Private Shared Function tryConnectRetryWithDialogOrThrow(serverName As String, login As String, connect As ServerConnection, AutoRun As Boolean, HideWithinProcess As Boolean, LogID As String) As Boolean
        Try
            connect.Connect()
        Catch ex As ConnectionException
            Program.mainForm.TopMost = False
            Dim logger As New ErrorLogWriter
            logger.WriteError("ConnectionTester.tryConnectRetryWithDialogOrThrow", ex)
            If AutoRun Then
                If Zalohovani.AutoRunLogWriter.SetUpLoggingForProcess(LogID) Then Zalohovani.AutoRunLogWriter.WriteError("ConnectionTester.tryConnectRetryWithDialogOrThrow", ex)
            End If
            ' In a hidden auto-run no dialog can be answered. The error goes to the console, and
            ' after five 200 ms pauses, one second in all, the process kills itself.
            If AutoRun And HideWithinProcess Then
                Console.WriteLine("Error:" & String.Format("Nelze se připojit k SQL Serveru {0} jako {1}", serverName, login) & "; Chyba: " & ex.Message)
                Dim j As Int16
                For j = 0 To 4
                    System.Threading.Thread.Sleep(200)
                Next j
                System.Diagnostics.Process.GetCurrentProcess.Kill()
            Else
                Dim MsgTxt As String
                MsgTxt = "Nelze se připojit k databázi." & vbCrLf & "Zkontrolujte si, prosím, zda je spuštěn databázový server a zda máte správné nastavení." & vbCrLf & vbCrLf & "Přejete si pokus o připojení zopakovat?" & vbCrLf & vbCrLf & "Pokud odpovíte ""Ano"", bude pokus o připojení zopakován." & vbCrLf & "Pokud odpovíte ""Ne"", bude program ukončen." & vbCrLf & vbCrLf & _
                        String.Format("(Detail chyby: {0})", ex.Message)
                ' Answering No throws, which also ends the retry loop in the caller. Yes falls
                ' through to return False and another attempt.
                If MsgBox(MsgTxt, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Throw New ApplicationException(String.Format("Nelze se připojit k SQL Serveru {0} jako {1}", serverName, login), ex)
                End If
            End If
            Return False
        End Try
        Return True
    End Function
End Class
