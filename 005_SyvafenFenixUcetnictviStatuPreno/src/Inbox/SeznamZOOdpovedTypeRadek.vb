' One row of SeznamZOOdpovedType. It is an anonymous XML type, with no schema type name of its
' own, and exists only as Radek element content. It holds a PersonIdType identifier, its
' ZodpovednaOsobaTyp and name, a Poznamka, and a span given by two DatumType values. The first
' three elements are in the Common schema namespace, while Poznamka, PlatnostOd and PlatnostDo use
' this type's own namespace.
Namespace Inbox
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType(AnonymousType:=True, [Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class SeznamZOOdpovedTypeRadek

    Private zodpovednaOsobaField As PersonIdType
    Private zodpovednaOsobaTypField As ZodpovednaOsobaTypType
    Private zodpovednaOsobaJmenoField As TextType
    Private poznamkaField As TextType
    Private platnostOdField As DatumType
    Private platnostDoField As DatumType

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property ZodpovednaOsoba() As PersonIdType
        Get
            Return Me.zodpovednaOsobaField
        End Get
        Set(ByVal value As PersonIdType)
            Me.zodpovednaOsobaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property ZodpovednaOsobaTyp() As ZodpovednaOsobaTypType
        Get
            Return Me.zodpovednaOsobaTypField
        End Get
        Set(ByVal value As ZodpovednaOsobaTypType)
            Me.zodpovednaOsobaTypField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property ZodpovednaOsobaJmeno() As TextType
        Get
            Return Me.zodpovednaOsobaJmenoField
        End Get
        Set(ByVal value As TextType)
            Me.zodpovednaOsobaJmenoField = value
        End Set
    End Property

    Public Property Poznamka() As TextType
        Get
            Return Me.poznamkaField
        End Get
        Set(ByVal value As TextType)
            Me.poznamkaField = value
        End Set
    End Property

    ''' <summary>
    ''' Declared as the DatumType base, so a received value may be any registered date subclass,
    ''' chosen through xsi:type. Code reading it must not assume the exact runtime type.
    ''' </summary>
    Public Property PlatnostOd() As DatumType
        Get
            Return Me.platnostOdField
        End Get
        Set(ByVal value As DatumType)
            Me.platnostOdField = value
        End Set
    End Property

    ''' <summary>
    ''' Independent of PlatnostOd; this class enforces no ordering between them. Stays Nothing when
    ''' the element is absent from the incoming XML.
    ''' </summary>
    Public Property PlatnostDo() As DatumType
        Get
            Return Me.platnostDoField
        End Get
        Set(ByVal value As DatumType)
            Me.platnostDoField = value
        End Set
    End Property

End Class
End Namespace
