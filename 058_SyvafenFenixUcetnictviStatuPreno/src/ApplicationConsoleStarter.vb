' Starts the desktop application. Main enables visual styles, binds the current Windows user and
' passes control to start. start records whether a "-nppx" argument was given, creates and shows
' the main form, enables TLS 1.2 and runs the message loop only if the form reports a connection.
' A thread-exception handler stays attached only for that run. If _Restartovat is True once the
' loop ends, a fresh process of the assembly is launched. start has no explicit Return, so Main
' yields 0 unless a fatal exception is shown instead.
Imports System.Net
Imports Syvafen.Fenix.SpolecneKlient

Public Class ApplicationConsoleStarter
    Private Shared _mainForm As mdiMain
    Private Shared _unhandledExceptionHandler As New UnhandledExceptionHandler
    Private Shared _NamedPipesCmdStart As Boolean
    ''' <summary>
    ''' Friend so other code can request a relaunch while the loop runs; start reads it only after
    ''' the loop has ended.
    ''' </summary>
    Friend Shared _Restartovat As Boolean = False

    Public Shared ReadOnly Property NamedPipesCmdStart() As Boolean
        Get
            Return _NamedPipesCmdStart
        End Get
    End Property

    ''' <summary>
    ''' Property pro získání referencí na hlavní formuláři
    ''' </summary>
    Public Shared ReadOnly Property MainForm() As mdiMain
        Get
            Return ApplicationConsoleStarter._mainForm
        End Get
    End Property

    ''' <summary>
    ''' Tato metoda slouží jen ke spuštění aplikace.
    ''' </summary>
    Public Shared Function Main(ByVal commandLineArguments() As String) As Integer

        Try

            Application.EnableVisualStyles()
            My.User.InitializeWithWindowsUser()
            Return start()

        Catch exc As Exception

            MsgBox("Fatální výjimka:" & vbNewLine & exc.ToString(), MsgBoxStyle.Critical)

        End Try

    End Function

    ''' <summary>
    ''' Načte hlavní formulář aplikace a spustí ji.
    ''' </summary>
    Private Shared Function start() As Integer
        Try
            setNamedPipesCmdStartFlag()
            AddHandler Application.ThreadException, AddressOf _unhandledExceptionHandler.OnThreadException

            ' Reset before the form exists, so only a request made during this run causes a
            ' relaunch.
            _Restartovat = False

            _mainForm = New mdiMain
            _mainForm.Show()

            ' When IsConnected is False, the loop is skipped, but Finally still detaches the
            ' handler and start returns.
            If ApplicationConsoleStarter.MainForm.IsConnected() Then
                If Not SetSecurityProtocolTypeTLS12() Then ' GK-3047 - možnost povinného TLS 1.2
                    MsgBox("Varování: není k dispozici Security Protocol TLS 1.2, nebude možno navázat zabezpečené spojení s CSÚIS" & Chr(160) & "!", MsgBoxStyle.Exclamation)
                End If
                Application.Run(ApplicationConsoleStarter.MainForm)
            End If

        Catch exc As Exception
            ' Startup failures reach this dialog, since the handler above only covers exceptions
            ' raised on the UI thread once Application.Run is going.
            UnhandledExceptionHandler.CreateErrorDialog(exc).ShowDialog(Syvafen.Fenix.SpolecneKlient.MessageBoxWithDetailButtons.OK)
        Finally
            ' Runs on both normal and failing exits, so the shared handler is never left attached.
            RemoveHandler Application.ThreadException, AddressOf _unhandledExceptionHandler.OnThreadException
        End Try

        If _Restartovat Then
            Process.Start(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName)
        End If
    End Function

    ''' <summary>
    ''' Returns False only if enabling TLS 1.2 throws. A TLS 1.3 failure is absorbed by the inner
    ''' Try and still yields True.
    ''' </summary>
    Private Shared Function SetSecurityProtocolTypeTLS12() As Boolean
        Try
            If Not System.Net.ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls12) Then
                System.Net.ServicePointManager.SecurityProtocol =
               System.Net.ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
            End If
            ' The TLS 1.3 flag is ORed in, keeping protocols already enabled. If the
            ' runtime rejects it, the setter throws and the flag is skipped, since
            ' TLS 1.2 is already enabled.
            Try
                If Not System.Net.ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls13) Then
                    System.Net.ServicePointManager.SecurityProtocol =
                   System.Net.ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls13
                End If
            Catch
            End Try
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ukončí aplikaci.
    ''' </summary>
    Public Shared Sub ExitApplication()
        Application.Exit()
    End Sub

    Private Shared Sub setNamedPipesCmdStartFlag()
        _NamedPipesCmdStart = False
        If Not My.Application.CommandLineArgs Is Nothing Then
            For Each item As String In My.Application.CommandLineArgs
                ' A prefix match, so "-nppx" followed by any text also sets the flag. The loop
                ' stops at the first match.
                If item.StartsWith("-nppx") Then
                    _NamedPipesCmdStart = True
                    Exit Sub
                End If
            Next
        End If
    End Sub

End Class
