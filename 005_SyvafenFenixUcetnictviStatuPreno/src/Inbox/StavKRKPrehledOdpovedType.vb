' Response listing KRKPrehledType rows, each written as a repeated KRKPrehled element directly
' under this one. Document order becomes array order on reading.
Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class StavKRKPrehledOdpovedType

    Private kRKPrehledField() As KRKPrehledType

    <System.Xml.Serialization.XmlElement("KRKPrehled")>
    Public Property KRKPrehled() As KRKPrehledType()
        Get
            Return Me.kRKPrehledField
        End Get
        Set(ByVal value As KRKPrehledType())
            Me.kRKPrehledField = value
        End Set
    End Property

End Class
End Namespace
