' One row of an overview: a subject given by IC, its UcetniJednotkaNazev, a KontrolaDatum and a
' KontrolaStav. Rows arrive inside StavKRKPrehledOdpovedType as repeated KRKPrehled elements and
' are bound back to these plain property pairs by XmlSerializer.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class KRKPrehledType

    Private icField As SubjektICOType
    Private ucetniJednotkaNazevField As TextType
    Private kontrolaDatumField As DatumXMLOmezenyRozsahType
    Private kontrolaStavField As StavKRKType

    ''' <summary>
    ''' IC and UcetniJednotkaNazev are qualified by the Common schema namespace. KontrolaDatum and
    ''' KontrolaStav have no namespace setting and take this type's own. Changing either stops
    ''' incoming elements from binding to these properties.
    ''' </summary>
    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property IC() As SubjektICOType
        Get
            Return Me.icField
        End Get
        Set(ByVal value As SubjektICOType)
            Me.icField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property UcetniJednotkaNazev() As TextType
        Get
            Return Me.ucetniJednotkaNazevField
        End Get
        Set(ByVal value As TextType)
            Me.ucetniJednotkaNazevField = value
        End Set
    End Property

    ''' <summary>
    ''' Typed as the restricted-range date subclass, so it still serializes as xs:date text with its
    ''' objektID and extra attributes inherited from DatumType.
    ''' </summary>
    Public Property KontrolaDatum() As DatumXMLOmezenyRozsahType
        Get
            Return Me.kontrolaDatumField
        End Get
        Set(ByVal value As DatumXMLOmezenyRozsahType)
            Me.kontrolaDatumField = value
        End Set
    End Property

    Public Property KontrolaStav() As StavKRKType
        Get
            Return Me.kontrolaStavField
        End Get
        Set(ByVal value As StavKRKType)
            Me.kontrolaStavField = value
        End Set
    End Property

End Class
End Namespace
