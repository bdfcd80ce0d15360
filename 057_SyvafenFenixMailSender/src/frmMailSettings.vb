' Dialog that edits the mail-sending settings. The load handler copies a SmtpSettings object into
' the controls, SaveSettings copies them back and persists them, OK saves and closes, and Storno
' closes without saving. The _IsChanged flag is set by edits to the SMTP fields and cleared after
' loading and after saving, so the Test button can ask to save first. The test then sends a real
' message through System.Net.Mail. The Outlook option is available only when an installed Outlook
' of version 10 or later is detected, and the sender address is checked against an e-mail pattern
' in the box's Validating event.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions

Friend Class frmMailSettings

    ''' <summary>
    ''' Holds the values read in the Load handler and written back by SaveSettings; its LoadSettings
    ''' and SaveSettings calls are the form's only persistence steps.
    ''' </summary>
    Private _Nastaveni As SmtpSettings = New SmtpSettings
    ''' <summary>
    ''' Set True by any edit to the SMTP text fields or the SSL box, and reset to False after
    ''' loading and after each save, so it marks unsaved edits in those controls.
    ''' </summary>
    Private _IsChanged As Boolean = False

    ''' <summary>
    ''' Copies the controls into _Nastaveni and persists them; both OK and Test call this before
    ''' they act.
    ''' </summary>
    Private Sub SaveSettings()
        With _Nastaveni
            'používat Outlook
            .UseOutlook = rbtMailOutlook.Checked
            'SMTP server
            .SmtpServer = txtSmtpServer.Text
            'Po: email
            .EmailFrom = txtSenderEmail.Text
            ' Empty or non-numeric port text keeps the previous port value.
            Dim port As Integer
            If Integer.TryParse(txtSmtpPort.Text, port) Then .Port = port
            'SMTP login
            .Login = txtSmtpLogin.Text
            'SMTP heslo
            .Pwd = txtSmtpPwd.Text
            'používat SSL
            .UseSSL = chkUseSSL.Checked
            'skopírovat zprávu odesílateli
            .CopyToSender = chkCopyToSender.Checked
            .SaveSettings()
        End With
        ' Cleared only after .SaveSettings returns, so if that call throws, the flag stays True.
        _IsChanged = False
    End Sub

    ''' <summary>
    ''' Returns True only when the test message was handed to the server without an exception; a
    ''' missing sender or server, or any send failure, shows a message box and returns False.
    ''' </summary>
    Private Function testSmtpSettings() As Boolean
        Dim retVal As Boolean = True
        ' Reads from a new SmtpSettings instance rather than from _Nastaveni or the controls,
        ' which is why btnTest_Click saves before calling this.
        With New SmtpSettings

            ' In VB, a Nothing string compares equal to "", so a missing value of either kind
            ' leads to the warning and False.
            If .EmailFrom Is Nothing Or .EmailFrom = "" Or .SmtpServer Is Nothing Or .SmtpServer = "" Then
                MsgBox("Parametry pro odesílání e-mailu nejsou správně nastaveny", MsgBoxStyle.Exclamation, "Pozor")
                retVal = False
            Else
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' Sender and recipient are the same address, so the user confirms success by
                    ' finding the message in that mailbox.
                    Using mm As New Mail.MailMessage(.EmailFrom, .EmailFrom, "Testovací zpráva", "Toto je testovací zpráva pro ověření nastavení knihovny Syvafen.Fenix.MailSender")
                        ' The client and the message are disposed on leaving the Using blocks,
                        ' even when Send throws.
                        Using sc As New Net.Mail.SmtpClient(.SmtpServer, .Port)
                            sc.Credentials = New System.Net.NetworkCredential(.Login, .Pwd)
                            sc.EnableSsl = .UseSSL

                            Call SystemTools.SetSecurityProtocols()
                            sc.Send(mm)
                        End Using
                    End Using
                    ' The cursor is reset in both the success path and the Catch block, since
                    ' there is no Finally.
                    Me.Cursor = Cursors.Default
                    MsgBox("Testovací zpráva odeslána - ověřte, že dorazila do schránky na adresu: " & .EmailFrom, MsgBoxStyle.Information, "Odeslání")
                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    ' Appends up to three levels of inner-exception messages, one per line; for
                    ' example, an exception with two nested inner exceptions yields three lines,
                    ' and deeper levels are dropped.
                    Dim msg = "Testovací odesílání se nezdařilo s chybou: " & ex.Message
                    If ex.InnerException IsNot Nothing Then
                        msg += vbCrLf & ex.InnerException.Message
                        If ex.InnerException.InnerException IsNot Nothing Then
                            msg += vbCrLf & ex.InnerException.InnerException.Message
                            If ex.InnerException.InnerException.InnerException IsNot Nothing Then
                                msg += vbCrLf & ex.InnerException.InnerException.InnerException.Message
                            End If
                        End If
                    End If
                    MsgBox(msg, MsgBoxStyle.Exclamation, "Pozor")
                    retVal = False
                End Try
            End If

        End With

        Return retVal
    End Function

    Private Function testSmtpConnection(ByVal smtpServerAddress As String, ByVal port As Integer, ByRef errMsg As String) As Boolean

        Me.Cursor = Cursors.WaitCursor

        Call SystemTools.SetSecurityProtocols()

        Try
            Dim hostEntry As IPHostEntry = Dns.GetHostEntry(smtpServerAddress)
            Dim endPoint As New IPEndPoint(hostEntry.AddressList(0), port)

            Using Socket As New Socket(endPoint.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
                Socket.Connect(endPoint)

                If Not CheckResponse(Socket, 220) Then
                    errMsg = "Není odpověď"
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                SendData(Socket, String.Format("HELO {0}" & vbCrLf, Dns.GetHostName()))
                If Not CheckResponse(Socket, 250) Then
                    errMsg = "Není odpověď na příkaz HELO"
                    Me.Cursor = Cursors.Default
                    Return False
                End If

                Me.Cursor = Cursors.Default
                Return True
            End Using

        Catch ex As Exception
            errMsg = ex.Message
            Me.Cursor = Cursors.Default
            Return False
        End Try

    End Function

    Private Shared Sub SendData(ByVal socket As Socket, ByVal data As String)

        Dim msg As Byte() = Encoding.ASCII.GetBytes(data)
        Dim bytes As Integer = socket.Send(msg, 0, msg.Length, SocketFlags.None)
    End Sub

    Private Shared Function CheckResponse(ByVal socket As Socket, ByVal expectedCode As Integer) As Boolean
        Dim timeout As Integer = 0
        While socket.Available = 0 And timeout < 200
            'wait for some data to be availalbe
            'using sockets with threads in the way 
            'we are doing is far from optimal...
            'but we trying to keep it simple...
            Threading.Thread.Sleep(100)
            timeout += 1
        End While

        'clear out the buffer
        Dim bytes As Byte() = New [Byte](1023) {}
        Dim bytesRead As Integer = socket.Receive(bytes, 0, socket.Available, SocketFlags.None)

        Dim response As Integer = Convert.ToInt32(Encoding.ASCII.GetString(bytes).Substring(0, 3))

        If response = expectedCode Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Closes with Cancel without calling SaveSettings, though values already saved by a Test run
    ''' stay saved.
    ''' </summary>
    Private Sub btnStorno_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStorno.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Saves before setting DialogResult, because assigning it on a modal form closes the dialog.
    ''' </summary>
    Private Sub btnOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOk.Click

        Call SaveSettings()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Fills the controls from the loaded settings, then may override the delivery choice based on
    ''' the Outlook check.
    ''' </summary>
    Private Sub frmMailSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'načíst aktuální hodnoty do formuláře

        With _Nastaveni
            .LoadSettings()

            'používat Outlook
            If .UseOutlook Then
                ' Checking a radio button raises rbtMail_CheckedChanged, which sets the bold style
                ' and enables or disables pnlSmtp.
                rbtMailOutlook.Checked = True
            Else
                rbtMailSmtp.Checked = True
            End If

            'SMTP server
            txtSmtpServer.Text = .SmtpServer
            'Po: email
            txtSenderEmail.Text = .EmailFrom
            'Port
            txtSmtpPort.Text = .Port.ToString()
            'SMTP login
            txtSmtpLogin.Text = .Login
            'SMTP heslo
            txtSmtpPwd.Text = .Pwd
            'používat SSL
            chkUseSSL.Checked = .UseSSL
            'skopírovat zprávu odesílateli
            chkCopyToSender.Checked = .CopyToSender
        End With

        ' A version of 0 gets the not-detected label. For example, 9 gives "(zjištěn Outlook verze
        ' 9 - nepodporovaná verze!)" and, being below 10, forces SMTP and disables the Outlook
        ' choice, so a later OK saves UseOutlook as False.
        Dim verze As Integer = Mailer.InstalovanaVerzeOutlook()
        If verze = 0 Then
            lblOutlook.Text = "(instalace Outlook nezjištěna)"
        Else
            lblOutlook.Text = "(zjištěn Outlook verze " & verze.ToString() & IIf(verze < 10, " - nepodporovaná verze!", "").ToString() & ")"
        End If
        'pokud Outlook není tak aktivní vždycky SMTP
        If verze < 10 Then
            rbtMailSmtp.Checked = True
            rbtMailOutlook.Enabled = False
        End If

        ' Reset last because filling the text boxes above raised TextChanged and set the flag
        ' through Something_Changed.
        _IsChanged = False

    End Sub

    ''' <summary>
    ''' Order: ask to save if there are unsaved edits, save (even when nothing changed), check the
    ''' sender box, then send the test message.
    ''' </summary>
    Private Sub btnTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTest.Click

        'otestovat spojení, a pokud je ok, uložit natavení
        If _IsChanged Then
            If MsgBox("Před otestováním spojení je nutno hodnoty uložit." & vbCrLf & "Chcete je uložit nyní?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Upozornění") = MsgBoxResult.Cancel Then
                'uživatel chce ještě něco nastavit ...
                Exit Sub
            End If
        End If

        'uložit nastavení
        SaveSettings()

        Dim errMsg As String = ""
        'Test není nutný, pro ucelenost budu testovat
        If txtSenderEmail.Text = "" Then
            MsgBox("V poli 'E-mail odsílatele' není zadána platná e-mailová adresa", MsgBoxStyle.Exclamation, "Pozor")
            Exit Sub
        End If

        'otestovat odeslání přes .NET Framework Mail Sender
        If Not testSmtpSettings() Then
            ' testSmtpSettings has already shown its own message box before this one appears.
            MsgBox("SMTP server není nastaven správně" & vbCrLf & errMsg, MsgBoxStyle.Exclamation, "Pozor")
        End If

    End Sub

    ''' <summary>
    ''' The mode radio buttons and the copy-to-sender box are not in this list, so changing only
    ''' those leaves _IsChanged as it was.
    ''' </summary>
    Private Sub Something_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmtpLogin.TextChanged, txtSmtpPort.TextChanged, txtSmtpPwd.TextChanged, txtSmtpServer.TextChanged, txtSenderEmail.TextChanged, chkUseSSL.CheckedChanged
        _IsChanged = True
    End Sub

    ''' <summary>
    ''' Handles both buttons, so a switch runs it twice, once for the button unchecked and once for
    ''' the one checked; it reads only the current states, so both runs give the same result.
    ''' </summary>
    Private Sub rbtMail_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtMailOutlook.CheckedChanged, rbtMailSmtp.CheckedChanged
        'změna způsobu odesílání ... 
        If rbtMailOutlook.Checked Then
            SetFontStyle(rbtMailOutlook, FontStyle.Bold)
            SetFontStyle(rbtMailSmtp, FontStyle.Regular)
        Else
            SetFontStyle(rbtMailOutlook, FontStyle.Regular)
            SetFontStyle(rbtMailSmtp, FontStyle.Bold)
        End If
        pnlSmtp.Enabled = rbtMailSmtp.Checked
    End Sub

    ''' <summary>
    ''' Builds a new Font with the requested style; the early return avoids creating a font when the
    ''' style already matches.
    ''' </summary>
    Private Shared Sub SetFontStyle(ByVal ctl As RadioButton, ByVal style As FontStyle)
        If ctl.Font.Style = style Then Return
        Dim oldFont As Drawing.Font = ctl.Font
        ctl.Font = New Drawing.Font(oldFont, style)
        ' The old font is disposed only if it is neither the shared default font nor the parent's
        ' font, because a control without its own font reports its parent's, and disposing that
        ' would affect the parent.
        If oldFont IsNot Control.DefaultFont AndAlso (ctl.Parent Is Nothing OrElse oldFont IsNot ctl.Parent.Font) Then oldFont.Dispose()
    End Sub

    Private Sub txtSenderEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSenderEmail.Validating
        'kontrolovat platnost e-mailu ....
        Dim strEmailPattern As String = "^[a-z0-9!#$%&'*+/=?^_`{|}~-]+(?:\.[a-z0-9!#$%&'*+/=?^_`{|}~-]+)*@(?:[a-z0-9](?:[a-z0-9-]*[a-z0-9])?\.)+[a-z0-9](?:[a-z0-9-]*[a-z0-9])$"

        ' The pattern is anchored, so the whole text must match. Empty text passes silently;
        ' otherwise e.Cancel keeps focus in the box.
        If Not Regex.Match(txtSenderEmail.Text.Trim, strEmailPattern, RegexOptions.IgnoreCase).Success Then
            ' The match uses the trimmed text but this length check does not, so whitespace-only
            ' text gets the warning while truly empty text passes.
            If txtSenderEmail.TextLength > 0 Then
                MsgBox("Vložte platnou e-mailovou adresu", MsgBoxStyle.Exclamation, "Neplatný e-mail")
                e.Cancel = True
                txtSenderEmail.SelectAll()
                txtSenderEmail.Focus()
            End If
        End If
    End Sub
End Class
