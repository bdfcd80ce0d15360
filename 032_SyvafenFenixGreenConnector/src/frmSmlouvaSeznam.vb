' A dialog built around the grid dgvSmlouvy, closed by either button. Picking a row copies the
' integer in that row's first cell into cisloSubjektu for the caller to read. Asking for detail
' opens frmSmlouvaDetail modally for the same first-cell value, passing on the connector and logon
' info received here.
Imports Noris.Clients.ServiceGate

Friend Class frmSmlouvaSeznam

    ''' <summary>
    ''' Stays 0 when no row was current at selection, so callers can read 0 as nothing chosen.
    ''' </summary>
    Public cisloSubjektu As Integer = 0
    Dim _sgc As ServiceGateConnector
    Dim _LogOnInfo As LogOnInfo
    ''' <summary>
    ''' The wait cursor spans designer initialization only; the connector and logon info are kept
    ''' solely for frmSmlouvaDetail.
    ''' </summary>
    Friend Sub New(ByVal sgc As ServiceGateConnector, ByVal LogOnInfo As Noris.Clients.ServiceGate.LogOnInfo)

        Me.Cursor = Cursors.WaitCursor

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _sgc = sgc
        _LogOnInfo = LogOnInfo
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnVybratSmlouvu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVybratSmlouvu.Click
        If Not dgvSmlouvy.CurrentRow Is Nothing Then
            cisloSubjektu = CInt(dgvSmlouvy.CurrentRow.Cells(0).Value)
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnDetailSmlouvy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailSmlouvy.Click
        If Not dgvSmlouvy.CurrentRow Is Nothing Then
            ' Using disposes the detail form once its modal dialog closes.
            Using f As New frmSmlouvaDetail(_sgc, _LogOnInfo, CInt(dgvSmlouvy.CurrentRow.Cells(0).Value))
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub dgvSmlouvy_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvSmlouvy.DoubleClick
        btnDetailSmlouvy_Click(sender, e)
    End Sub
End Class
