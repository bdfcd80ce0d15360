''' <summary>
''' Toolbar menu item that also holds a reference to the Form it is linked to.
''' </summary>
Public Class MenuItemWithForm

    Inherits ToolStripMenuItem
    Public frm As Form

    Public Sub New(text As String, img As Image, formular As Form)

        MyBase.New(text, img)
        Me.frm = formular

    End Sub

End Class
