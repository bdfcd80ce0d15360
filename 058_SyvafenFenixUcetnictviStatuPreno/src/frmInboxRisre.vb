''' <summary>
''' Declares a class that handles click events raised by btnNactiInboxRisre.
''' </summary>
Public Class frmInboxRisre

    Private Sub btnNactiInboxRisre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNactiInboxRisre.Click

    End Sub
End Class
