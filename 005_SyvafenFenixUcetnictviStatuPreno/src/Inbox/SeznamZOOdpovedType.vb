' Response wrapper whose only content is the Radek array of SeznamZOOdpovedTypeRadek. XmlElement
' flattens the array into sibling Radek elements, so array order follows document order.
Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class SeznamZOOdpovedType

    Private radekField() As SeznamZOOdpovedTypeRadek

    <System.Xml.Serialization.XmlElement("Radek")>
    Public Property Radek() As SeznamZOOdpovedTypeRadek()
        Get
            Return Me.radekField
        End Get
        Set(ByVal value As SeznamZOOdpovedTypeRadek())
            Me.radekField = value
        End Set
    End Property

End Class
End Namespace
