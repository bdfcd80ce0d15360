''' <summary>
''' Sets the form's DialogResult to OK or Cancel from its two buttons, which closes it when shown
''' with ShowDialog; a help request passes the form and "PripojeniCSUIS.htm" to Helper.ZobrazTema.
''' </summary>
Public Class frmLoginCsuis

    Private Sub btnStorno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmLoginCsuis_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "PripojeniCSUIS.htm")
    End Sub


End Class
