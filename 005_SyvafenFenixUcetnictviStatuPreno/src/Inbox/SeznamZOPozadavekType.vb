' Request body whose only content is the IC element. IC is qualified by the Common schema
' namespace rather than the request's own, and leaving it Nothing yields an element with no
' children.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class SeznamZOPozadavekType

    Private icField As SubjektICOType

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property IC() As SubjektICOType
        Get
            Return Me.icField
        End Get
        Set(ByVal value As SubjektICOType)
            Me.icField = value
        End Set
    End Property

End Class
End Namespace
