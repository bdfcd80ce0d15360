Imports System.Xml.Serialization

Namespace Fenix.InfoChannel
    ''' <summary>
    ''' The news feed as downloaded (root element HeliosFenixInfoChannel in no namespace): its version,
    ''' the channel with its items (Sylania.InfoChannel.Item) and the categories the items refer to.
    ''' </summary>
    <XmlRoot(Namespace:="", IsNullable:=False)>
    Public Class HeliosFenixInfoChannel
        <XmlAttribute()>
        Public Property version As String
        Public Property channel As channel
        <XmlArrayItem("category", IsNullable:=False)>
        Public Property categories As category()
    End Class

    Public Class channel
        Public Property title As String
        Public Property link As String
        <XmlElement(DataType:="base64Binary")>
        Public Property htmlText As Byte()
        Public Property pubDate As Date
        Public Property lastBuildDate As Date
        <XmlElement("item")>
        Public Property item As Item()

        Public Function GetHtmlTextString() As String
            Return TextRoutines.UTF8BytesToString(htmlText)
        End Function
    End Class

    Public Class category
        Public Property categoryRef As String
        Public Property categoryName As String
        Public Property configurable As Boolean
    End Class
End Namespace
