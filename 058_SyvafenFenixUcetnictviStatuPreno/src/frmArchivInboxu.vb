Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

''' <summary>
''' Archive of the inbox: the stored processing states of messages received from CSÚIS in a date
''' range (optionally for one IČO), with the detail records of the selected one.
''' </summary>
Public Class frmArchivInboxu
    Inherits Form

    Private dtpOd As New DateTimePicker With {.Value = Today.AddMonths(-1), .Width = 110}
    Private dtpDo As New DateTimePicker With {.Value = Today, .Width = 110}
    Private txtIco As New TextBox With {.Width = 90}
    Private WithEvents btnNacist As New Button With {.Text = "Načíst", .AutoSize = True}
    Private WithEvents dgvZpravy As New DataGridView
    Private dgvDetail As New DataGridView

    Public Sub New()
        Me.Name = "frmArchivInboxu"
        Me.Text = "Archiv Inboxu"
        Me.Size = New Size(900, 600)
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        pnl.Controls.AddRange(New Control() {New Label With {.Text = "Od:", .AutoSize = True}, dtpOd, New Label With {.Text = "Do:", .AutoSize = True}, dtpDo,
                                             New Label With {.Text = "IČO:", .AutoSize = True}, txtIco, btnNacist})
        For Each dgv As DataGridView In {dgvZpravy, dgvDetail}
            dgv.ReadOnly = True
            dgv.AllowUserToAddRows = False
            dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Next
        dgvDetail.Dock = DockStyle.Bottom
        dgvDetail.Height = 180
        dgvZpravy.Dock = DockStyle.Fill
        Me.Controls.AddRange(New Control() {dgvZpravy, dgvDetail, pnl})
    End Sub

    Private Sub btnNacist_Click(sender As Object, e As EventArgs) Handles btnNacist.Click
        Cursor.Current = Cursors.WaitCursor
        dgvZpravy.DataSource = ArchivniZpravaInboxuList.DejSeznamArchivnichZpravInboxu(dtpOd.Value.Date, dtpDo.Value.Date, CDec(Val(txtIco.Text)))
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub dgvZpravy_SelectionChanged(sender As Object, e As EventArgs) Handles dgvZpravy.SelectionChanged
        Dim zprava As ArchivniZpravaInboxu = If(dgvZpravy.CurrentRow Is Nothing, Nothing, TryCast(dgvZpravy.CurrentRow.DataBoundItem, ArchivniZpravaInboxu))
        dgvDetail.DataSource = If(zprava Is Nothing, Nothing, ArchivniZpravaInboxu.DejSeznamDetailu(zprava.IdArchivniZpravaInboxu))
    End Sub

End Class
