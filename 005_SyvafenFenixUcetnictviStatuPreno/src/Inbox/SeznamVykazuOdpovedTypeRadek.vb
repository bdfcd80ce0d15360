Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
''' <summary>
''' One submitted-report row. It is an anonymous type used only as Radek content.
''' </summary>
<Serializable()>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType(AnonymousType:=True, [Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>
Public Class SeznamVykazuOdpovedTypeRadek

    ''' <summary>
    ''' Each field backs one public property. XmlSerializer reads and writes only the public
    ''' properties, while the Serializable attribute makes binary serialization store these fields
    ''' instead.
    ''' </summary>
    Private zpravaIdField As MessageIdType1
    ''' <summary>
    ''' Same type as zpravaIdField, so in XML the two values are told apart only by element name and
    ''' namespace, not by type.
    ''' </summary>
    Private transactionIdField As MessageIdType1
    Private typDatoveZpravyField As TypDatoveZpravyType
    Private icField As SubjektICOType
    Private ucetniJednotkaNazevField As TextType
    Private zodpovednaOsobaField As PersonIdType
    Private vykazDatumPrijetiField As DatumCasType
    Private vykazStavField As StavJednoduchyType
    Private stavIdField As StavIdType

    ''' <summary>
    ''' ZpravaId is in the Messaging namespace, while TransactionId uses the same MessageIdType1 in
    ''' the Common namespace. Swapping the namespaces makes both read as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Property ZpravaId() As MessageIdType1
        Get
            ' Returns Nothing when the incoming XML had no ZpravaId element, because the
            ' serializer then never calls the setter.
            Return Me.zpravaIdField
        End Get
        Set(ByVal value As MessageIdType1)
            Me.zpravaIdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property TransactionId() As MessageIdType1
        Get
            Return Me.transactionIdField
        End Get
        Set(ByVal value As MessageIdType1)
            ' No validation happens here, so any value, including Nothing, is stored as given. A
            ' Nothing value is left out of the XML when the row is serialized.
            Me.transactionIdField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property TypDatoveZpravy() As TypDatoveZpravyType
        Get
            Return Me.typDatoveZpravyField
        End Get
        Set(ByVal value As TypDatoveZpravyType)
            Me.typDatoveZpravyField = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute sets only the namespace, so the element name comes from the property name.
    ''' Renaming IC or any sibling property changes which XML element it maps to.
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

    <System.Xml.Serialization.XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>
    Public Property ZodpovednaOsoba() As PersonIdType
        Get
            Return Me.zodpovednaOsobaField
        End Get
        Set(ByVal value As PersonIdType)
            Me.zodpovednaOsobaField = value
        End Set
    End Property

    ''' <summary>
    ''' The last three members carry no XmlElement attribute, so they take this type's namespace.
    ''' </summary>
    Public Property VykazDatumPrijeti() As DatumCasType
        Get
            Return Me.vykazDatumPrijetiField
        End Get
        Set(ByVal value As DatumCasType)
            ' With no attribute, this is read from an element named VykazDatumPrijeti in the
            ' namespace given on the class. A same-named element in the Common namespace would be
            ' skipped as unknown, leaving this Nothing.
            Me.vykazDatumPrijetiField = value
        End Set
    End Property

    Public Property VykazStav() As StavJednoduchyType
        Get
            Return Me.vykazStavField
        End Get
        Set(ByVal value As StavJednoduchyType)
            Me.vykazStavField = value
        End Set
    End Property

    Public Property StavId() As StavIdType
        Get
            Return Me.stavIdField
        End Get
        Set(ByVal value As StavIdType)
            ' StavId and VykazStav are separate elements with separate types, so setting one never
            ' updates the other.
            Me.stavIdField = value
        End Set
    End Property

End Class
End Namespace
