' Confirmation dialog for the terms shown in the link label. Yes sets the agreement flag and
' closes the form, while No or any other way of closing leaves it False. Callers read Agreement
' once the form has closed.
Namespace Sylania.InfoChannel
Friend Class FrmReminder
    Private _agreement As Boolean

    Private Sub FrmReminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Ochrana aby bylo upozornění při nevědomém dvojkliknutí na ikonu upozornění
        Me.btnNo.Select()

        ' Reset on every load, so a form instance that is shown again starts as not agreed.
        Me._agreement = False
        ' The link covers the whole label text. Its LinkData holds the target that the click
        ' handler passes to the shell.
        Me.lblReminderLink.Links.Add(0, lblReminderLink.Text.Length, "http://www.vendor.example/vseobecne-obchodni-podminky/")

    End Sub

    Private Sub LblReminderLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblReminderLink.LinkClicked
        ' Process.Start with a URL string hands it to the shell, which normally opens the default
        ' browser.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub

    Private Sub BtnNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.Close()
    End Sub

    Private Sub BtnYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me._agreement = True
        Me.Close()
    End Sub

    Public ReadOnly Property Agreement() As Boolean
        Get
            Return Me._agreement
        End Get
    End Property

End Class
End Namespace
