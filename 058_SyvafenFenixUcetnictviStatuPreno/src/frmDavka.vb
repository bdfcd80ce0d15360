' Shows one batch: its header fields go into text boxes and its grid lists either messages or
' envelopes, depending on the batch type. The button and a double-click on the grid both open the
' XML view for the selected row.
Imports System.Drawing
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni

Public Class frmDavka

#Region "Atributy a vlastnosti"

    ''' <summary>
    ''' Must be assigned before the form loads. If it is Nothing, the fields and grid stay empty.
    ''' </summary>
    Friend Davka As Bussines.Davka

#End Region

#Region "Private funkce"

    Private Sub UkazatXMLSoubor()
        ' Uses the selected row's first cell as an integer id and passes whether the rows are
        ' messages. Nothing happens when no row is selected.
        If (dgvDavka.CurrentRow IsNot Nothing) Then frmXMLVykaz.ZobrazXmlVykaz(CInt(dgvDavka.CurrentRow.Cells(0).Value), Davka.TypDavky = Bussines.Davka.ETypDavky.Zprava)
    End Sub
#End Region

#Region "Obsluha udalosti"

    Private Sub frmDavka_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If (Davka IsNot Nothing) Then
            With Davka
                txtId.Text = .Id
                txtCasZahajeni.Text = .CasZahajeni
                txtCasDokonceni.Text = .CasDokonceni
                txtTypDavky.Text = .TypDavky.ToString
                txtUzivatel.Text = .Uzivatel
                txtPocitac.Text = .Pocitac
            End With
            With dgvDavka
                If (Davka.TypDavky = Bussines.Davka.ETypDavky.Zprava) Then
                    .DataSource = Davka.SeznamZprav
                    ' These column indexes are only hidden for message batches.
                    .Columns(5).Visible = False
                    .Columns(7).Visible = False
                Else
                    .DataSource = Davka.SeznamObalek
                End If
                .RowHeadersVisible = False
            End With
        End If
        ' Applied even when Davka is Nothing.
        dgvDavka.BackgroundColor = Color.FromArgb(Lokalni.GridBackColor)
    End Sub

    Private Sub btnZobrazitXML_Click(sender As Object, e As EventArgs) Handles btnZobrazitXML.Click
        UkazatXMLSoubor()
    End Sub

    Private Sub dgvDavka_DoubleClick(sender As Object, e As EventArgs) Handles dgvDavka.DoubleClick
        ' Reuses the button handler, so both actions open the same view.
        btnZobrazitXML_Click(sender, e)
    End Sub

#End Region

End Class
