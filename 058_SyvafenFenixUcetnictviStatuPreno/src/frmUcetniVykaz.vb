Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

''' <summary>
''' Read-only list of the indicators (part, row, column, value) of one accounting statement.
''' </summary>
Public Class frmUcetniVykaz
    Inherits Form

    Private dgvUkazatele As New DataGridView

    Public Sub New(ByVal IdVykazu As Integer)
        Me.Text = "Účetní výkaz " & IdVykazu
        Me.Size = New Size(800, 600)
        Me.StartPosition = FormStartPosition.CenterParent
        With dgvUkazatele
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .DataSource = New UcetniVykaz(IdVykazu).DejSeznamUkazateluVykazu()
        End With
        Me.Controls.Add(dgvUkazatele)
    End Sub

End Class
