' Response wrapper holding an array of rows. Each item is written as its own Radek element
' directly under this element, with no wrapper, and repeated Radek elements are gathered back into
' the array on reading.
Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class SeznamVykazuOdpovedType

    Private radekField() As SeznamVykazuOdpovedTypeRadek

    <System.Xml.Serialization.XmlElement("Radek")>
    Public Property Radek() As SeznamVykazuOdpovedTypeRadek()
        Get
            Return Me.radekField
        End Get
        Set(ByVal value As SeznamVykazuOdpovedTypeRadek())
            Me.radekField = value
        End Set
    End Property

End Class
End Namespace
