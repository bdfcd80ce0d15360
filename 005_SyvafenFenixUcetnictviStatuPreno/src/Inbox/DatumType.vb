' Holds one date as XML text, plus an optional objektID token attribute and any attributes no
' other member maps. It is the shared base for every date type in the XmlInclude list. Those
' attributes let XmlSerializer accept and emit the subclasses, marked with xsi:type, wherever a
' member is declared as DatumType.
Namespace Inbox
<Serializable()>
<System.Xml.Serialization.XmlInclude(GetType(DatumXMLType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumXMLOmezenyRozsahType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumVykazType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumSestaveniType))>
<System.Xml.Serialization.XmlInclude(GetType(SplatnostDatumType))>
<System.Xml.Serialization.XmlInclude(GetType(RozpocetAktualizaceDatumType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumType1))>
<System.Xml.Serialization.XmlInclude(GetType(DokladDatumType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumPlatnostiType))>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
Public Class DatumType

    Private objektIDField As String
    Private anyAttrField() As System.Xml.XmlAttribute
    Private valueField As Date

    <System.Xml.Serialization.XmlAttribute(DataType:="token")>
    Public Property objektID() As String
        Get
            Return Me.objektIDField
        End Get
        Set(ByVal value As String)
            Me.objektIDField = value
        End Set
    End Property

    ''' <summary>
    ''' On reading, attributes of the element that no other member maps are collected here. On
    ''' writing they are emitted again, so unknown attributes survive a round trip.
    ''' </summary>
    <System.Xml.Serialization.XmlAnyAttribute()>
    Public Property AnyAttr() As System.Xml.XmlAttribute()
        Get
            Return Me.anyAttrField
        End Get
        Set(ByVal value As System.Xml.XmlAttribute())
            Me.anyAttrField = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as xs:date text, so only the date part is written and any time of day on the Date
    ''' is dropped. Being a value type, it is always written, giving the default Date when never
    ''' set.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="date")>
    Public Property Value() As Date
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As Date)
            Me.valueField = value
        End Set
    End Property

End Class
End Namespace
