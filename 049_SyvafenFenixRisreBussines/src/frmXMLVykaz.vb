''' <summary>
''' Read-only view of an XML message that the RISRE screens hand over (frmHlaseniZpracovani: the
''' request whose processing report is shown).
''' </summary>
Public Class frmXMLVykaz
    Inherits Form

    Private ReadOnly txtXml As New TextBox

    Public Sub New(ByVal nadpis As String, ByVal xml As String)
        Me.Text = nadpis
        Me.Size = New Size(900, 650)
        Me.StartPosition = FormStartPosition.CenterParent
        With txtXml
            .Multiline = True
            .ReadOnly = True
            .ScrollBars = ScrollBars.Both
            .WordWrap = False
            .Dock = DockStyle.Fill
            .Font = New Font(FontFamily.GenericMonospace, 9)
            .Text = xml
        End With
        Me.Controls.Add(txtXml)
    End Sub

    ''' <summary>Shows the XML text; Nazev names the message in the title.</summary>
    Public Shared Sub ZobrazXmlString(ByVal Xml As String, ByVal Nazev As String)
        Using f As New frmXMLVykaz("XML zpráva " & Nazev, Xml)
            f.ShowDialog()
        End Using
    End Sub
End Class
