' Handles unhandled thread exceptions passed in ThreadExceptionEventArgs. If the application
' started through a named-pipes command and the main form has not loaded yet, it closes the pipe
' connection and ends the process at once. Otherwise it shows a detail dialog with continue and
' quit choices, and quitting calls Application.Exit. If showing that dialog fails, a plain message
' box lists both exceptions and the application exits.
Imports Syvafen.Fenix.SpolecneKlient

Friend Class UnhandledExceptionHandler

    ''' <summary>
    ''' Set only in the fallback path; otherwise it is still Nothing when passed to
    ''' setErrorInformationAndExit.
    ''' </summary>
    Private exceptionInfo As String

    Public Sub OnThreadException(ByVal sender As Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
        ' Defaults to False, so after Pokračovat the application keeps running.
        Dim exitApplication As Boolean

        Try

            'original code
            If ApplicationConsoleStarter.NamedPipesCmdStart And Not ApplicationConsoleStarter.MainForm.FormIsLoaded Then
                ApplicationConsoleStarter.MainForm.CloseNamedPipesCmdConnection()
                ' Environment.Exit ends the process immediately with code 0, skipping the dialog
                ' and the exit step below.
                Environment.Exit(0)
            Else
                exitApplication = showErrorRequiresQuit(t.Exception)
            End If

        Catch ex As System.Exception
            ' Keeps both the first and the second exception, separated by CR LF pairs, so the box
            ' shows the whole chain.
            exceptionInfo = "Při výpisu neočekávané výjimky:" + ChrW(13) + ChrW(10) + t.Exception.ToString() + ChrW(13) + ChrW(10) + ChrW(13) + ChrW(10) + "došlo k výjimce:" + ChrW(13) + ChrW(10) + ex.ToString()

            ' Fatal error, terminate program.
            MessageBox.Show(exceptionInfo, "Fatální chyba", MessageBoxButtons.OK, MessageBoxIcon.[Error])
            exitApplication = True
        End Try

        'Když to nejlíp dopadne, tak se tímto řádkem ukončí program
        If exitApplication Then setErrorInformationAndExit(exceptionInfo)
    End Sub

    ''' <summary>
    ''' Returns True only for Ukončit. Pokračovat leaves the application running after the dialog
    ''' closes.
    ''' </summary>
    Private Function showErrorRequiresQuit(ByVal unhandledException As System.Exception) As Boolean
        Dim w = CreateErrorDialog(unhandledException)
        Return w.ShowDialog(SpolecneKlient.MessageBoxWithDetailButtons.PokracovatUkoncit) = SpolecneKlient.MessageBoxWithDetailResult.Ukoncit
    End Function

    'vraci messageBoxWithDetail pripraveny na zobrazeni
    Public Shared Function CreateErrorDialog(ByVal unhandledException As System.Exception) As MessageBoxWithDetail
        Dim w = New MessageBoxWithDetail()
        ' Resets the cursor, so a wait cursor left by the failed operation does not stay over the
        ' dialog.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        With w
            ' The detail lists assembly name and version, time, user@machine, OS with bitness and
            ' CLR version, then the message and the full exception text, each after an 80-dash
            ' rule.
            .Detailtext = My.Application.Info.AssemblyName & " verze: " & vbTab & My.Application.Info.Version.ToString() & vbCrLf & _
            "Čas výskytu:" & vbTab & Format(Now) & vbCrLf & _
            "Uživatel@počítač:" & vbTab & Environment.UserName & "@" & My.Computer.Name & vbCrLf & _
            "Operační systém:" & vbTab & My.Computer.Info.OSFullName & _
            "(verze " & My.Computer.Info.OSVersion + IIf(Environment.Is64BitOperatingSystem, " 64bit)", " 32bit)").ToString() & vbCrLf & _
            "Verze CLR:" & vbTab & Environment.Version.ToString() & vbCrLf & _
            StrDup(80, "-") & vbCrLf & unhandledException.Message & vbCrLf & _
            StrDup(80, "-") & vbCrLf & unhandledException.ToString()
            .IconType = MessageBoxIcon.Error
            .Message = buildMessage(unhandledException.Message) 'originalCode
            .Title = "Detekována nestandardní situace při zpracování" & " - " & My.Application.Info.AssemblyName & " " & My.Application.Info.Version.ToString()
        End With
        Return w
    End Function



    ''' <summary>
    ''' Returns the message followed by one line break.
    ''' </summary>
    Private Shared Function buildMessage(ByVal exceptionMessage As String)
        Dim sb = New System.Text.StringBuilder()
        sb.Append(exceptionMessage)
        sb.AppendLine()
        Return sb.ToString()
    End Function

    Private Sub setErrorInformationAndExit(ByVal exceptionMessage As String)
        'pozn. Application.Exit() umožní korektní destrukci tříd, System.Environment.Exit nikoliv!
        Application.Exit()
    End Sub

End Class
