' Holds the classes that the XML serializer maps to and from financial statement documents in the
' Fin_SPO and Fin_SPO_RIS namespaces. VykazFinSPO3 is the outer object. It carries a header plus
' two arrays, CastI and CastII, whose items are VykazFinSPOVykazRadek2 and VykazFinSPOVykazRadek3
' objects. The code does no work beyond storing values. Every property reads and writes its
' private field, so the XML shape comes only from the type names, the property order and the
' serialization attributes. Renaming, reordering or retyping a property therefore changes the XML
' this code reads and writes.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' The attributes put this class in the Fin_SPO namespace, while every other class in this file
    ''' uses Fin_SPO_RIS. Its child elements are therefore written and matched in Fin_SPO, so
    ''' changing that namespace string would stop matching existing documents. AnonymousType means
    ''' the class describes the content of an element declared inline, not a named schema type.
    ''' DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO:v1")>  _
    Public Class VykazFinSPOVykazRadek1

        ''' <summary>
        ''' These private fields are not serialized directly. The serializer goes through the public
        ''' properties below, and their declaration order sets the order of the child elements it
        ''' writes.
        ''' </summary>
        Private udajDoplnujiciField As nazevType4

        Private radekCisloField As prilohaRadekCisloType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private skutecnostRokMinulyField As FinancniCastkaType

        ''' <summary>
        ''' Like every property in this file, this one stores and returns its field unchanged. It
        ''' does no range or null check, so any value the caller sets, including Nothing, is what
        ''' gets serialized.
        ''' </summary>
        Public Property UdajDoplnujici() As nazevType4
            Get
                Return Me.udajDoplnujiciField
            End Get
            Set(value As nazevType4)
                Me.udajDoplnujiciField = value
            End Set
        End Property

        Public Property RadekCislo() As prilohaRadekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set(value As prilohaRadekCisloType)
                Me.radekCisloField = value
            End Set
        End Property

        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        Public Property SkutecnostRokMinuly() As FinancniCastkaType
            Get
                Return Me.skutecnostRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.skutecnostRokMinulyField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Carries a header and two parts of rows. Both parts use the same item element name. The
    ''' serializer tells them apart only by the wrapping CastI or CastII element, which selects the
    ''' item class to build.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")>  _
    Public Class VykazFinSPO3

        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' An array field. Nothing and a zero-length array both mean the part has no rows, but on
        ''' output Nothing leaves the CastI wrapper out entirely.
        ''' </summary>
        Private castIField() As VykazFinSPOVykazRadek2

        Private castIIField() As VykazFinSPOVykazRadek3

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' CastI is written as a wrapper element holding one VykazRadek element per array item.
        ''' With IsNullable set to False, Nothing entries in the array are skipped, not written as
        ''' nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>
        Public Property CastI() As VykazFinSPOVykazRadek2()
            Get
                Return Me.castIField
            End Get
            Set(value As VykazFinSPOVykazRadek2())
                Me.castIField = value
            End Set
        End Property

        ''' <summary>
        ''' Same wrapping rule as CastI, but the items are built as VykazFinSPOVykazRadek3, so rows
        ''' read here get the CastII item number type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>
        Public Property CastII() As VykazFinSPOVykazRadek3()
            Get
                Return Me.castIIField
            End Get
            Set(value As VykazFinSPOVykazRadek3())
                Me.castIIField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Has the same three amount properties as VykazFinSPOVykazRadek3 and differs only in the type
    ''' of PolozkaCislo. A change to the amount columns has to be made in both classes to keep the
    ''' two parts alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")>  _
    Public Class VykazFinSPOVykazRadek2

        ''' <summary>
        ''' Declared first, so the item number is written before the amounts in each row.
        ''' </summary>
        Private polozkaCisloField As CastIpolozkaCisloType

        Private rozpocetSkutecnostField As FinancniCastkaType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private rozpocetNavrhField As FinancniCastkaType

        Public Property PolozkaCislo() As CastIpolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As CastIpolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property RozpocetSkutecnost() As FinancniCastkaType
            Get
                Return Me.rozpocetSkutecnostField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSkutecnostField = value
            End Set
        End Property

        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        Public Property RozpocetNavrh() As FinancniCastkaType
            Get
                Return Me.rozpocetNavrhField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetNavrhField = value
            End Set
        End Property

    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")>  _
    Public Class VykazFinSPOVykazRadek3

        Private polozkaCisloField As CastIIpolozkaCisloType

        Private rozpocetSkutecnostField As FinancniCastkaType

        Private rozpocetSchvalenyField As FinancniCastkaType

        Private rozpocetNavrhField As FinancniCastkaType

        Public Property PolozkaCislo() As CastIIpolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As CastIIpolozkaCisloType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property RozpocetSkutecnost() As FinancniCastkaType
            Get
                Return Me.rozpocetSkutecnostField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSkutecnostField = value
            End Set
        End Property

        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSchvalenyField = value
            End Set
        End Property

        Public Property RozpocetNavrh() As FinancniCastkaType
            Get
                Return Me.rozpocetNavrhField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetNavrhField = value
            End Set
        End Property

    End Class

End Namespace
