' Toolbar buttons that reuse the main menu's actions, plus setup of the named pipe link used to
' show the window title. Each button's Click calls the matching menu handler, and hovering shows
' its tooltip until the mouse leaves. mpStartPipeForClientAndServerLibrary creates the pipe client
' and server, then sends "MDIForm_Load" and raises mbNamedPipesCmdIsStarted on success.
' SetMdiMainHeaderText waits on that flag before sending the title through the server pipe, so the
' pipe start should come first.
Imports Syvafen.Fenix.NamedPipesLibrary.Models

Partial Public Class mdiMain
    Inherits Syvafen.Fenix.SpolecneKlient.mdiPredek

    ''' <summary>
    ''' Passing on the same sender and args lets the toolbar button and its menu item run one shared
    ''' action.
    ''' </summary>
    Private Sub tsbMnuWinMinimalizovat_Click(sender As Object, e As EventArgs) Handles tsbMnuWinMinimalizovat.Click
        VšeMinimalizovatToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Every toolbar button pairs MouseEnter with ToolStripMenuBtn_SetToolTip and MouseLeave with
    ''' ToolStripMenuBtn_ReSetToolTip.
    ''' </summary>
    Private Sub tsbMnuWinMinimalizovat_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuWinMinimalizovat.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuWinMinimalizovat)
    End Sub
    Private Sub tsbMnuWinMinimalizovat_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuWinMinimalizovat.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuWinObnovit_Click(sender As Object, e As EventArgs) Handles tsbMnuWinObnovit.Click
        VšeObnovitToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub tsbMnuWinObnovit_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuWinObnovit.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuWinObnovit)
    End Sub
    Private Sub tsbMnuWinObnovit_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuWinObnovit.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuWinZavritVse_Click(sender As Object, e As EventArgs) Handles tsbMnuWinZavritVse.Click
        CloseAllToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub tsbMnuWinZavritVse_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuWinZavritVse.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuWinZavritVse)
    End Sub
    Private Sub tsbMnuWinZavritVse_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuWinZavritVse.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuDokumentace_Click(sender As Object, e As EventArgs) Handles tsbMnuDokumentace.Click
        UživatelskáPříručkaToolStripMenuItem1_Click(sender, e)
    End Sub
    Private Sub tsbMnuDokumentace_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuDokumentace.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuDokumentace)
    End Sub
    Private Sub tsbMnuDokumentace_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuDokumentace.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuWebSP_Click(sender As Object, e As EventArgs) Handles tsbMnuWebSP.Click
        otevriWebStatniPokladny()
    End Sub
    Private Sub tsbMnuWebSP_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuWebSP.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuWebSP)
    End Sub
    Private Sub tsbMnuWebSP_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuWebSP.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub tsbMnuHelpObsah_Click(sender As Object, e As EventArgs) Handles tsbMnuHelpObsah.Click
        HelpObsah_Click(sender, e)
    End Sub
    Private Sub tsbMnuHelpObsah_MouseEnter(sender As Object, e As EventArgs) Handles tsbMnuHelpObsah.MouseEnter
        ToolStripMenuBtn_SetToolTip(tsbMnuHelpObsah)
    End Sub
    Private Sub tsbMnuHelpObsah_MouseLeave(sender As Object, e As EventArgs) Handles tsbMnuHelpObsah.MouseLeave
        ToolStripMenuBtn_ReSetToolTip()
    End Sub

    Private Sub ToolStripMenuBtn_SetToolTip(tsbMnuItem As ToolStripMenuItem)
        ' SetToolTip needs a Control, and a ToolStripMenuItem is not one, so the text is attached
        ' to the ToolStripMenuBtns container.
        ToolTip.SetToolTip(ToolStripMenuBtns, tsbMnuItem.ToolTipText)
        ' Turns off balloon style before Show, so the hover tip draws as a plain rectangle.
        ToolTip.IsBalloon = False
        ToolTip.Show(tsbMnuItem.ToolTipText, Me)
    End Sub

    Private Sub ToolStripMenuBtn_ReSetToolTip()
        ' Puts back balloon style for other uses and clears every tooltip text this ToolTip holds,
        ' not only the toolbar's.
        ToolTip.IsBalloon = True
        ToolTip.RemoveAll()
    End Sub

    Private Async Sub mpStartPipeForClientAndServerLibrary()
        'Odstartování nového Pipe serveru a clienta pro tutu com knihovnu
        If m_PipeForClientLibrary Is Nothing Then
            m_PipeForClientLibrary = New NamedPipeClient
            m_PipeForClientLibrary.CreateClientIn("USP", "M", -1)
        End If

        If m_PipeForServerLibrary Is Nothing Then
            m_PipeForServerLibrary = New NamedPipeServer
            m_PipeForServerLibrary.SetName("USP", "S", -1)
        End If

        'Odeslání příkazu pro vytvoření serveru a načtení dalších server/client pipe

        If Await m_PipeForServerLibrary.SendWithResponse("MDIForm_Load") = "Success" Then 'MDIForm_Load

            ' Set only on a "Success" reply. Any other reply leaves it False, and the title sender
            ' then waits out its full timeout.
            mbNamedPipesCmdIsStarted = True

        End If
    End Sub

    Private Async Sub SetMdiMainHeaderText(headerText As String)
        If ApplicationConsoleStarter.NamedPipesCmdStart Then
            Dim pokus As Integer = 0
            ' An Async Sub can't be awaited by its caller, so polling this flag is the only way to
            ' learn that the pipe start finished.
            Do While Not mbNamedPipesCmdIsStarted
                pokus += 1
                ' pokus reaches 51 before a 51st delay starts, so the wait is at most 50 × 50 ms,
                ' about 2.5 s.
                If pokus > 50 Then Exit Do
                Await Task.Delay(50)
            Loop
            ' Sent even if the wait timed out with the flag still False.
            m_PipeForServerLibrary.SendNamedValue("MainWindowTitle", headerText)
        Else
            ' Without the pipe console, the title is set straight on this form.
            Me.Text = headerText
        End If
    End Sub

End Class
