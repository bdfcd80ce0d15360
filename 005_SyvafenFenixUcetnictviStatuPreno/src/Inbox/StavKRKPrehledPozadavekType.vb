' Request with a single DatumVykaz date in the statement-types namespace and no IC.
' StavKRKPozadavekType, by contrast, pairs the same date with an IC.
Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class StavKRKPrehledPozadavekType

    Private datumVykazField As DatumVykazType

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Property DatumVykaz() As DatumVykazType
        Get
            Return Me.datumVykazField
        End Get
        Set(ByVal value As DatumVykazType)
            Me.datumVykazField = value
        End Set
    End Property

End Class
End Namespace
