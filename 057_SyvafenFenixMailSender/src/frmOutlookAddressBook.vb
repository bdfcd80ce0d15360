' Lets the user copy e-mail addresses from Outlook contact lists into the To, Cc and Bcc text
' boxes of a modal dialog. The constructor fills the address-book combo from Mailer and restores
' the last choice saved in the shared registry subkey. Changing the combo or reactivating the form
' reloads the contact grid. Transfer buttons, double-click and Enter append the current row's
' address, and closing the form writes the combo index back to the registry.
Imports Syvafen.Fenix.SpolecneKlient
Imports Microsoft.Win32

Public Class frmOutlookAddressBook

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Add initialization code after the call to InitializeComponent().
        naplnSeznamTypuKontaktu()
    End Sub

    Private Sub naplnSeznamKontaktu()
        ' CanFocus is false while the grid is not yet visible, so selection changes raised during
        ' construction skip the load. The Activated handler then does the first fill, and it
        ' reloads the grid on every later activation.
        If dgvAdresy.CanFocus Then
            Me.Cursor = Cursors.WaitCursor
            dgvAdresy.DataSource = Mailer.dejSeznamKontaktuOutlook(cboTypAdresare.SelectedItem.ToString)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub naplnSeznamTypuKontaktu()
        Me.Cursor = Cursors.WaitCursor
        cboTypAdresare.DataSource = Mailer.dejSeznamAdresaruOutlook()
        ' Defaults to the last address book. An empty list gives index -1, which means no
        ' selection.
        cboTypAdresare.SelectedIndex = cboTypAdresare.Items.Count - 1
        ' A missing value falls back to "-1", and Val turns non-numeric text into 0. The range
        ' check keeps an index saved for a longer list from being applied: a stored 5 with 3 books
        ' leaves the default.
        Dim cTypKontak As Integer = Val(Registr.CtiSpolReg("KontaktyType", "-1", SmtpSettings.MAIL_SUBKEY))
        If (cTypKontak >= 0) AndAlso (cTypKontak < cboTypAdresare.Items.Count) Then
            cboTypAdresare.SelectedIndex = cTypKontak
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub prenesAdresu(ByVal dgv As DataGridView, ByVal txt As TextBox)
        If dgv.CurrentRow IsNot Nothing Then

            Dim cAdresa As String = Mailer.extractEmailAddress(dgv.CurrentRow.Cells(1).FormattedValue.ToString)

            If (cAdresa.Length > 0 AndAlso Array.IndexOf(Array.ConvertAll(txt.Text.Split(";"c), Function(s As String) s.Trim()), cAdresa) < 0) Then
                If (txt.Text.Length > 0) Then txt.Text &= "; "
                txt.Text &= cAdresa
            End If
        End If
        ' Setting DialogResult to None keeps a modal form from closing after a transfer.
        Me.DialogResult = DialogResult.None
    End Sub

    Private Sub frmOutlookAddressBook_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        naplnSeznamKontaktu()
    End Sub

    Private Sub cboTypAdresare_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTypAdresare.SelectedIndexChanged
        naplnSeznamKontaktu()
    End Sub

    Private Sub btnKomu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKomu.Click
        prenesAdresu(dgvAdresy, txtTo)
    End Sub

    Private Sub btnKopie_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKopie.Click
        prenesAdresu(dgvAdresy, txtCc)
    End Sub

    Private Sub btnSkryta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSkryta.Click
        prenesAdresu(dgvAdresy, txtBc)
    End Sub

    Private Sub btnStorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub dgvAdresy_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAdresy.DoubleClick
        ' Double-click and, through the grid's KeyDown handler, Enter both add the address to the
        ' To box.
        btnKomu_Click(sender, e)
    End Sub

    Private Sub dgvAdresy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvAdresy.KeyDown

        If e.KeyCode = Keys.Enter Then
            dgvAdresy_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub txtHledat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHledat.GotFocus

        txtHledat.SelectAll()
    End Sub

    Private Sub txtHledat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHledat.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' UCase on both sides makes the search case-insensitive. Each search starts from the
            ' first row and stops at the first row whose column 0 or 1 contains the text. Rows
            ' where either value is Nothing are skipped.
            Dim cHledat As String = UCase(txtHledat.Text)

            For Each jRadek As DataGridViewRow In dgvAdresy.Rows

                If (jRadek.Cells(0).Value IsNot Nothing And jRadek.Cells(1).Value IsNot Nothing) AndAlso _
                    (UCase(jRadek.Cells(0).Value.ToString).Contains(cHledat) Or _
                    UCase(jRadek.Cells(1).Value.ToString).Contains(cHledat)) Then

                    dgvAdresy.CurrentCell = jRadek.Cells(0)
                    dgvAdresy.Focus()
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub frmOutlookAddressBook_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Registr.PisSpolReg("frmWidthOuAdr", Me.Size.Width.ToString, RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
        Registr.PisSpolReg("frmWidthOuAdr", Me.Size.Height.ToString, RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)

        ' The saved index is what naplnSeznamTypuKontaktu range-checks and restores the next time
        ' the form is built.
        Registr.PisSpolReg("KontaktyType", cboTypAdresare.SelectedIndex.ToString, RegistryValueKind.String, SmtpSettings.MAIL_SUBKEY)
    End Sub

End Class
