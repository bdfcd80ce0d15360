Imports System.Data.OleDb

Friend Class frmHlaseniZpracovani
    'obsahuje text o zpracování
    Private _XmlZprava As String = ""


    ''' <summary>
    ''' xmlZprava is optional; the empty default means no message, and the Zpráva button then only
    ''' shows a notice.
    ''' </summary>
    Friend Sub New(ByVal textHlaseni As String, Optional xmlZprava As String = "")
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtHlaseni.Text = textHlaseni
        ' Caret goes to the start so the report shows from its first line.
        txtHlaseni.SelectionStart = 0
        txtHlaseni.SelectionLength = 0
        _XmlZprava = xmlZprava
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub btnZprava_Click(sender As Object, e As EventArgs) Handles btnZprava.Click
        ' An empty string means the caller passed no XML message.
        If _XmlZprava = "" Then 'pokud neexistuje
            MsgBox("Do formuláře nebyla předána žádná zpráva")
            Exit Sub
        Else
            frmXMLVykaz.ZobrazXmlString(_XmlZprava, Guid.NewGuid.ToString)
        End If
    End Sub

End Class
