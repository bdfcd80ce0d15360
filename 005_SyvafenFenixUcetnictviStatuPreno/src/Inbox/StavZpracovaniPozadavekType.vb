' Request carrying only a message identifier, ZpravaId. Its element is qualified by the Messaging
' schema namespace, while the request element's own namespace comes from this type's XmlType
' setting.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class StavZpracovaniPozadavekType

    Private zpravaIdField As MessageIdType1

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Property ZpravaId() As MessageIdType1
        Get
            Return Me.zpravaIdField
        End Get
        Set(ByVal value As MessageIdType1)
            Me.zpravaIdField = value
        End Set
    End Property

End Class
End Namespace
