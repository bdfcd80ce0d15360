' A selection dialog that searches organizations through the connector and logon info passed to
' its constructor, and hands back the row the user confirms. A search starts from the Enter key in
' any filter box or from the search button. It also runs automatically on load when a subject
' number was supplied. Results fill the grid, and the position label is refreshed after each
' search. OK copies the current row's bound item into Organizace before closing. Callers should
' read that property after an OK result; it stays Nothing when no row was current.
Imports Noris.Clients.ServiceGate


Public Class frmOrganizaceVyber

    Private _conStr As String

    Private _li As LogOnInfo
    Private _sgc As ServiceGateConnector

    Private _Organizace As OrganizaceHeg = Nothing

    Public Sub New(ByVal conStr As String, ByVal Li As LogOnInfo, ByVal Sgc As ServiceGateConnector, ByVal cisloSubjektu As String)

        ' Toto volání je vyžadováno designérem.
        InitializeComponent()

        ' Přidejte inicializaci libovolnou inicializaci za InitializeComponent().
        _conStr = conStr

        _li = Li
        _sgc = Sgc

        txtCisloSubjektu.Text = cisloSubjektu
    End Sub

    Public ReadOnly Property Organizace() As OrganizaceHeg
        Get
            Return _Organizace
        End Get
    End Property

    Private Sub ZobrazitOrganizace()
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        ' Starts with the all-types filter, so when neither radio button is checked every type is
        ' searched.
        Dim TOrg As OrganizaceHeg.ETypOrganizace = OrganizaceHeg.ETypOrganizace._Všichni
        If rbtOrgObc.Checked Then TOrg = OrganizaceHeg.ETypOrganizace.Občan
        If rbtOrgOrg.Checked Then TOrg = OrganizaceHeg.ETypOrganizace.Organizace

        ' Val turns the subject number text into a number: an empty box gives 0, and "12a" gives
        ' 12 because Val stops at the first non-digit.
        dgvOrganizace.DataSource = OrganizaceHegList.DejSeznamOrganizaciHeg(_sgc, _li, TOrg, Val(txtCisloSubjektu.Text), txtReference.Text, txtNazev.Text)

        dgvOrganizace.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Called directly so the position label matches the new list; for example, a current first
        ' row of five results shows "1/5".
        dgvOrganizace_SelectionChanged(Nothing, Nothing)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgvOrganizace_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganizace.DoubleClick
        btnOk_Click(sender, e)
    End Sub

    Private Sub dgvOrganizace_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOrganizace.SelectionChanged
        If Not dgvOrganizace.CurrentRow Is Nothing Then
            lblPocOrg.Text = (dgvOrganizace.CurrentRow.Index + 1).ToString & "/" & dgvOrganizace.Rows.Count.ToString
        Else
            lblPocOrg.Text = ""
        End If
    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' DataBoundItem is the list item behind the row; with no current row, _Organizace keeps
        ' its previous value.
        If Not dgvOrganizace.CurrentRow Is Nothing Then _Organizace = dgvOrganizace.CurrentRow.DataBoundItem

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtCisloSubjektu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCisloSubjektu.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ZobrazitOrganizace()
        End If

        ' Enter has already triggered the search above, so blocking every non-digit here also
        ' swallows the Enter character itself.
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If

        ' Backspace (code 8) is not a digit, so it is re-allowed here to let the user delete
        ' characters.
        If e.KeyChar = Chr(8) Then
            e.Handled = False
        End If
    End Sub

    Private Sub txtNazevReeference_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNazev.KeyPress, txtReference.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ZobrazitOrganizace()
        End If
    End Sub

    Private Sub btnVyhledat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVyhledat.Click
        ZobrazitOrganizace()
    End Sub

    Private Sub frmOrganizaceVyber_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Auto-searches only when the constructor received a non-empty subject number.
        If txtCisloSubjektu.Text.Length > 0 Then
            btnVyhledat_Click(sender, e)
        End If
    End Sub
End Class
