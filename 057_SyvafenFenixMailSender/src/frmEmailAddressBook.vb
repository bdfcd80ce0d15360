' A Windows Forms address-book dialog lets the user pick or type one e-mail address and append it
' to the To, Cc or Bcc box. On load the list is filled from a semicolon-separated value read
' through Registr.CtiSpolReg. Clicking an entry or pressing Enter on it copies it into
' txtNewEmail, and the three transfer buttons (or a double-click, which means To) pass that text
' through prenesAdresu. OK hands each recipient box to MailSender.ulozPouziteEmaily before
' closing.
Imports Syvafen.Fenix.SpolecneKlient

Friend Class frmEmailAddressBook
    Private Sub LoadEmailList()

        Dim aEmailList As String
        Dim aEmaily() As String
        Dim i As Integer

        aEmailList = Registr.CtiSpolReg("EmailList", "", SmtpSettings.MAIL_SUBKEY)
        aEmaily = Split(aEmailList, ";")
        If aEmaily.Length > 0 Then
            For i = 0 To aEmaily.Length - 1
                If aEmaily(i).Length > 0 Then
                    Me.lstEmaily.Items.Add(aEmaily(i))
                End If
            Next
        End If
    End Sub

    Private Sub prenesAdresu(ByVal txtVstup As System.Windows.Forms.TextBox, ByVal txtVyst As System.Windows.Forms.TextBox)
        If txtVstup IsNot Nothing Then
            Dim strMail As String = Mailer.extractEmailAddress(txtVstup.Text)
            If strMail.Length > 0 AndAlso Array.IndexOf(Array.ConvertAll(txtVyst.Text.Split(";"c), Function(s As String) s.Trim()), strMail) < 0 Then
                If txtVyst.Text.Length > 0 Then txtVyst.Text &= "; "
                txtVyst.Text &= strMail
            End If
        End If

        ' Setting None keeps the dialog open after a transfer instead of closing it.
        Me.DialogResult = System.Windows.Forms.DialogResult.None
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Each box is passed as its whole text, even when empty.
        MailSender.ulozPouziteEmaily(txtTo.Text)
        MailSender.ulozPouziteEmaily(txtCc.Text)
        MailSender.ulozPouziteEmaily(txtBc.Text)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmEmailAddressBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadEmailList()
    End Sub

    Private Sub txtSearchEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchEmail.KeyPress

        ' Enter starts the search, which is case-sensitive. Each matching item is assigned to
        ' SelectedIndex in turn, so in single-selection mode the last match is the one left
        ' selected.
        If e.KeyChar = Chr(13) And Me.txtSearchEmail.TextLength > 0 And Me.lstEmaily.Items.Count > 0 Then
            Me.lstEmaily.SelectedItems.Clear()
            For i As Integer = 0 To Me.lstEmaily.Items.Count - 1
                If Me.lstEmaily.Items.Item(i).ToString().Contains(Me.txtSearchEmail.Text) Then
                    Me.lstEmaily.SelectedIndex = i
                End If
            Next
            Me.txtSearchEmail.Clear()
        End If
    End Sub

    Private Sub txtNewEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewEmail.GotFocus
        Me.lstEmaily.SelectedItems.Clear()
    End Sub

    Private Sub txtNewEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewEmail.KeyPress
        Dim znaky As String = "@"

        ' Moving focus to the list raises Validating on this box. The Enter key itself is then
        ' swallowed by the filter below.
        If e.KeyChar = Chr(13) Then Me.lstEmaily.Focus()
        ' Backspace always passes. Otherwise only lowercase a–z, digits, '.', '_', '-' and a
        ' single '@' get through. Everything else, including uppercase letters, is dropped via
        ' e.Handled, and a second '@' typed into "jan@" is blocked.
        If AscW(e.KeyChar) <> 8 Then
            If (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) _
               And Not Asc(e.KeyChar) = Asc(".") And _
               Not Asc(e.KeyChar) = Asc("_") And _
               (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) _
               And Not Asc(e.KeyChar) = Asc("-") Then

                If znaky.IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                    Exit Sub
                Else
                    If Me.txtNewEmail.Text.Contains("@") And e.KeyChar = "@" Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub txtNewEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNewEmail.Validating
        Dim strPattern As String = "[a-z0-9!#$%&'*+/=?^_`{|}~-]+(?:\.[a-z0-9!#$%&'*+/=?^_`{|}~-]+)*@(?:[a-z0-9](?:[a-z0-9-]*[a-z0-9])?\.)+[a-z0-9](?:[a-z0-9-]*[a-z0-9])"

        ' The pattern is unanchored, so text only needs to contain an address-like substring.
        ' Empty text shows no message, and Cancel is never set, so focus leaving the box is not
        ' blocked.
        If Not System.Text.RegularExpressions.Regex.Match(Me.txtNewEmail.Text.Trim(), strPattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase).Success _
            AndAlso Me.txtNewEmail.TextLength > 0 Then
            MsgBox("Vložte platnou e-mailovou adresu", MsgBoxStyle.Exclamation, "Neplatný e-mail")
            Me.txtNewEmail.SelectAll()
            Me.txtNewEmail.Focus()
        End If
    End Sub

    Private Sub btnKomu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKomu.Click
        prenesAdresu(Me.txtNewEmail, Me.txtTo)
    End Sub

    Private Sub btnKopie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopie.Click
        prenesAdresu(Me.txtNewEmail, Me.txtCc)
    End Sub

    Private Sub btnSkryta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSkryta.Click
        prenesAdresu(Me.txtNewEmail, Me.txtBc)
    End Sub

    Private Sub lstEmaily_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEmaily.Click
        If Me.lstEmaily.SelectedItem IsNot Nothing Then
            Me.txtNewEmail.Text = Me.lstEmaily.SelectedItem.ToString()
        End If
    End Sub

    Private Sub lstEmaily_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEmaily.DoubleClick
        ' The preceding Click has already copied the entry into txtNewEmail, so the double-click
        ' sends it to To.
        btnKomu_Click(sender, e)
    End Sub

    Private Sub lstEmaily_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstEmaily.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter copies the selected entry just as a mouse click does.
            lstEmaily_Click(sender, e)
        End If
    End Sub

End Class
