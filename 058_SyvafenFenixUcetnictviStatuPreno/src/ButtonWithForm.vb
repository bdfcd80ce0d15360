''' <summary>
''' Toolbar button with a text and an image that also holds a form in frm.
''' </summary>
Public Class ButtonWithForm
    Inherits Windows.Forms.ToolStripButton
    Public frm As Form

    Public Sub New(ByVal text As String, ByVal img As Image, ByVal formular As Form)
        MyBase.New(text, img)
        frm = formular
    End Sub
End Class
