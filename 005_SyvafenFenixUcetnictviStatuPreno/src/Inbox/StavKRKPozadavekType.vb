' Request naming a subject by IC and a DatumVykaz date. IC is in the Common namespace and
' DatumVykaz in the statement-types namespace. Each must keep its namespace for reading to bind
' the elements back to these properties.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class StavKRKPozadavekType

    Private icField As SubjektICOType
    Private datumVykazField As DatumVykazType

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property IC() As SubjektICOType
        Get
            Return Me.icField
        End Get
        Set(ByVal value As SubjektICOType)
            Me.icField = value
        End Set
    End Property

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
