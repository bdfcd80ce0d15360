' Response giving a KontrolaDatum, a Popis text and any number of VazbaKontrolni entries. Popis is
' in the Common namespace, and KontrolaDatum is in this type's own.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class StavKRKOdpovedType

    Private kontrolaDatumField As DatumXMLOmezenyRozsahType
    Private popisField As TextType
    Private vazbaKontrolniField() As VazbaKontrolniType

    Public Property KontrolaDatum() As DatumXMLOmezenyRozsahType
        Get
            Return Me.kontrolaDatumField
        End Get
        Set(ByVal value As DatumXMLOmezenyRozsahType)
            Me.kontrolaDatumField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property Popis() As TextType
        Get
            Return Me.popisField
        End Get
        Set(ByVal value As TextType)
            Me.popisField = value
        End Set
    End Property

    ''' <summary>
    ''' Each array item becomes one VazbaKontrolni sibling element with no wrapper. An empty or
    ''' Nothing array writes none.
    ''' </summary>
    <System.Xml.Serialization.XmlElement("VazbaKontrolni")>
    Public Property VazbaKontrolni() As VazbaKontrolniType()
        Get
            Return Me.vazbaKontrolniField
        End Get
        Set(ByVal value As VazbaKontrolniType())
            Me.vazbaKontrolniField = value
        End Set
    End Property

End Class
End Namespace
