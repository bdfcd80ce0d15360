Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

''' <summary>
''' Shows the stored XML of a statement message (Zprava) or of a whole envelope (Obalka) in 049's
''' read-only XML view.
''' </summary>
Public Class frmXMLVykaz

    ''' <summary>
    ''' Id is the message's when JeZprava is True, else the envelope's.
    ''' </summary>
    Public Shared Sub ZobrazXmlVykaz(ByVal Id As Integer, ByVal JeZprava As Boolean)
        Cursor.Current = Cursors.WaitCursor
        Dim xml As String = If(JeZprava, New Zprava(Id).Xml, New Obalka(Id).XmlObalka)
        Cursor.Current = Cursors.Default
        If String.IsNullOrEmpty(xml) Then
            MsgBox("XML není uloženo", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        End If
        Syvafen.Fenix.Risre.Bussines.frmXMLVykaz.ZobrazXmlString(xml, If(JeZprava, Id.ToString, "- obálka " & Id))
    End Sub

End Class
