' Lets the user pick email addresses from a stored list and/or type a new one, and hands them back
' as one "; "-joined string in VybraneEmaily when the dialog closes with OK. At load, the list is
' filled from the shared registry value "EmailList", split on semicolons. Each keystroke in the
' new-address box is filtered, and the whole address is checked by a regex on Validating. Cancel
' skips that check. Pressing Enter in the search box selects the matching entries.
Imports System.Text.RegularExpressions
Public Class frmEmailAddressBook
    ''' <summary>
    ''' The caller reads this after the dialog closes; Cancel leaves it empty.
    ''' </summary>
    Friend VybraneEmaily As String = ""
    Private Sub LoadEmailList()
        Dim sEmails As String() = Split(Syvafen.Fenix.SpolecneKlient.Registr.CtiSpolReg("EmailList", "", "Mail"), ";")

        If sEmails.Length > 0 Then
            For i As Integer = 0 To sEmails.Length - 1
                ' Empty segments, such as one after a trailing ";", are skipped.
                If sEmails(i).Length > 0 Then
                    Me.lstEmaily.Items.Add(sEmails(i))
                End If
            Next
        End If

    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        VybraneEmaily = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        VybraneEmaily = ""
        If txtNewEmail.TextLength > 0 Then
            VybraneEmaily = txtNewEmail.Text & "; "
        End If
        If lstEmaily.SelectedItems.Count > 0 Then
            For i As Integer = 0 To lstEmaily.SelectedItems.Count - 1
                VybraneEmaily &= lstEmaily.SelectedItems(i).ToString & "; "
            Next
        End If
        If VybraneEmaily.Length > 0 Then
            ' Removes the trailing "; ". The guard keeps an empty result empty.
            VybraneEmaily = Strings.Left(VybraneEmaily, VybraneEmaily.Length - 2)
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub frmEmailAddressBook_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadEmailList()
        ' Cancel closes the dialog without checking the typed address.
        btnCancel.CausesValidation = False
    End Sub
    Private Sub txtSearchEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearchEmail.KeyPress
        If e.KeyChar = ControlChars.Cr And txtSearchEmail.TextLength > 0 And lstEmaily.Items.Count > 0 Then
            lstEmaily.SelectedItems.Clear()
            For i As Integer = 0 To lstEmaily.Items.Count - 1
                ' The match is a case-sensitive substring test, and each matching index is
                ' assigned to SelectedIndex.
                If lstEmaily.Items.Item(i).ToString.Contains(txtSearchEmail.Text) Then
                    lstEmaily.SelectedIndex = i
                End If
            Next
            txtSearchEmail.Clear()
        End If
    End Sub
    Private Sub txtNewEmail_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtNewEmail.GotFocus
        ' While typing a new address, any list selection is dropped.
        lstEmaily.SelectedItems.Clear()
    End Sub
    Private Sub txtNewEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewEmail.KeyPress
        Dim sValidchars As String = "@"
        ' Enter moves focus to the list, which raises Validating on this box.
        If e.KeyChar = ControlChars.Cr Then
            lstEmaily.Focus()
        End If
        ' Only backspace, a–z, 0–9, "." and "_" pass, plus "@" when the text has none yet. Every
        ' other key, including uppercase, is discarded.
        If e.KeyChar <> Chr(8) AndAlso _
          (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) AndAlso _
          (Asc(e.KeyChar) <> Asc(".") And _
          Asc(e.KeyChar) <> Asc("_")) AndAlso _
          (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) Then
            If sValidchars.IndexOf(e.KeyChar) = -1 Then
                e.Handled = True
            Else
                If txtNewEmail.Text.Contains("@") And e.KeyChar = "@" Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    Private Sub txtNewEmail_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNewEmail.Validating
        Dim sEmailPattern As String = "^[a-z][a-z|0-9|]*([_][a-z|0-9]+)*([.][a-z|0-9]+([_][a-z|0-9]+)*)?@[a-z][a-z|0-9|]*\.([a-z][a-z|0-9]*(\.[a-z][a-z|0-9]*)?)$"
        If Not (Regex.Match(txtNewEmail.Text.Trim, sEmailPattern, RegexOptions.IgnoreCase).Success) Then
            ' Empty text passes, so OK can still return only the list selections.
            If txtNewEmail.TextLength > 0 Then
                MsgBox("Vložte platnou e-mailovou adresu", MsgBoxStyle.Exclamation, "Neplatný e-mail")
                txtNewEmail.SelectAll()
                txtNewEmail.Focus()
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub lstEmaily_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstEmaily.DoubleClick
        ' A double-click confirms just like OK.
        btnOk_Click(sender, e)
    End Sub

End Class
