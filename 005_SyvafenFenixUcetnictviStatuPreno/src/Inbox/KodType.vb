' Carries a code as XML token text, with attributes ciselnikID, ciselnikSpravceID and
' ciselnikVerzeID placing it in its ciselnik, plus an optional kodJmeno, an optional jazykKod, an
' objektID and any unmapped attributes. It is the common base for the long list of concrete code
' types registered with XmlInclude. Any property typed KodType can therefore hold one of them, and
' XmlSerializer writes the concrete type as xsi:type. The constructor starts AnyAttr as an empty
' array rather than Nothing.
Imports Syvafen.Fenix.SpolecneKlient

Namespace Inbox
<Serializable()>
<System.Xml.Serialization.XmlInclude(GetType(TypDatoveZpravyType))>
<System.Xml.Serialization.XmlInclude(GetType(NutsAgregaceType))>
<System.Xml.Serialization.XmlInclude(GetType(JedinecnyIdentifikatorType))>
<System.Xml.Serialization.XmlInclude(GetType(MernaJednotkaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(BankaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(MenaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(EkonomickaCinnostNACEKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ProdukceCPAKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OrganizacePlatceDPHIndikatorType))>
<System.Xml.Serialization.XmlInclude(GetType(NeziskovaInstituceSluzbaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(VladniInstituceFunkceKodType))>
<System.Xml.Serialization.XmlInclude(GetType(InstitucionalniSektorKodType))>
<System.Xml.Serialization.XmlInclude(GetType(EkonomickaCinnostKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ProdukceKodType))>
<System.Xml.Serialization.XmlInclude(GetType(FinancniUradKodType))>
<System.Xml.Serialization.XmlInclude(GetType(SubjektKategorieKodType))>
<System.Xml.Serialization.XmlInclude(GetType(SubjektUradRegistraceKodType))>
<System.Xml.Serialization.XmlInclude(GetType(SubjektPravniFormaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObvodPrahaStatistickyNutsKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecPoverenyUradNazevZkracenyType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecPoverenyUradStatistickyKodType))>
<System.Xml.Serialization.XmlInclude(GetType(StatKodOmezenyType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecRozsirenaPusobnostNazevZkracenyType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecRozsirenaPusobnostStatistickyKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecRozsirenaPusobnostKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecPoverenyUradKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObvodPrahaPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(SpravniObvodPrahaPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OkresNutsKodType))>
<System.Xml.Serialization.XmlInclude(GetType(KrajNutsKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OblastNutsKodType))>
<System.Xml.Serialization.XmlInclude(GetType(MestskaCastPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(CastObcePredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(KrajPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OblastPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObjektAdresaPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObjektPredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(UlicePredavaciKodType))>
<System.Xml.Serialization.XmlInclude(GetType(MestskaCastKodType))>
<System.Xml.Serialization.XmlInclude(GetType(KatastrKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ZakladniSidelniJednotkaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(CastObceKodType))>
<System.Xml.Serialization.XmlInclude(GetType(ObecKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OkresKodType))>
<System.Xml.Serialization.XmlInclude(GetType(PozemekBonitaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(PSCType))>
<System.Xml.Serialization.XmlInclude(GetType(StatKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OsobaSpotrebaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(VzdelaniJednoduchyKodType))>
<System.Xml.Serialization.XmlInclude(GetType(PracovniPomerDruhKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OsobaZamestnaniPostaveniKodType))>
<System.Xml.Serialization.XmlInclude(GetType(JazykKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OsobaDiagnozaKodType))>
<System.Xml.Serialization.XmlInclude(GetType(OsobaZamestnaniKodType))>
<System.Xml.Serialization.XmlInclude(GetType(VzdelaniKodType))>
<System.Xml.Serialization.XmlInclude(GetType(RozhodnutiType))>
<System.Xml.Serialization.XmlInclude(GetType(SchvalovatelOrganType))>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
Public Class KodType

    ''' <summary>
    ''' Each string field backs an attribute of the same name. A field left Nothing makes
    ''' XmlSerializer omit that attribute from the output entirely.
    ''' </summary>
    Private ciselnikIDField As String
    Private ciselnikSpravceIDField As String
    Private ciselnikVerzeIDField As String
    Private kodJmenoField As String
    ''' <summary>
    ''' jazykKodField reaches the XML only when jazykKodFieldSpecified is True. XmlSerializer pairs
    ''' the two through the jazykKodSpecified property name.
    ''' </summary>
    Private jazykKodField As EjazykType
    Private jazykKodFieldSpecified As Boolean
    Private objektIDField As String
    Private anyAttrField() As System.Xml.XmlAttribute
    Private valueField As String

    ''' <summary>
    ''' Mapped as an attribute of the xs:token type. The same mapping applies to ciselnikSpravceID,
    ''' ciselnikVerzeID and objektID, while kodJmeno has no token data type and maps to a plain
    ''' string attribute.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute(DataType:="token")>
    Public Property ciselnikID() As String
        Get
            Return Me.ciselnikIDField
        End Get
        Set(ByVal value As String)
            Me.ciselnikIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttribute(DataType:="token")>
    Public Property ciselnikSpravceID() As String
        Get
            Return Me.ciselnikSpravceIDField
        End Get
        Set(ByVal value As String)
            Me.ciselnikSpravceIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttribute(DataType:="token")>
    Public Property ciselnikVerzeID() As String
        Get
            Return Me.ciselnikVerzeIDField
        End Get
        Set(ByVal value As String)
            Me.ciselnikVerzeIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttribute()>
    Public Property kodJmeno() As String
        Get
            Return Me.kodJmenoField
        End Get
        Set(ByVal value As String)
            Me.kodJmenoField = value
        End Set
    End Property

    ''' <summary>
    ''' Setting only this property is not enough: jazykKodSpecified must also be True, or the
    ''' attribute is left out whatever value it holds. When reading, the serializer sets the flag to
    ''' True only if the attribute was present.
    ''' </summary>
    <System.Xml.Serialization.XmlAttribute()>
    Public Property jazykKod() As EjazykType
        Get
            Return Me.jazykKodField
        End Get
        Set(ByVal value As EjazykType)
            Me.jazykKodField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still recognises the Specified
    ''' suffix and uses it to decide whether jazykKod is written or was read.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public Property jazykKodSpecified() As Boolean
        Get
            Return Me.jazykKodFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.jazykKodFieldSpecified = value
        End Set
    End Property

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
    ''' Collects attributes not mapped by the members above during reading and writes them back out.
    ''' On a freshly constructed instance it is an empty array, so it can be iterated without a
    ''' Nothing check, though a caller may still assign Nothing.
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
    ''' The code itself is the element's text content, typed as xs:token. A Nothing value leaves the
    ''' element with attributes but no text.
    ''' </summary>
    <System.Xml.Serialization.XmlText(DataType:="token")>
    Public Property Value() As String
        Get
            Return Me.valueField
        End Get
        Set(ByVal value As String)
            Me.valueField = value
        End Set
    End Property

    ''' <summary>
    ''' ReDim with upper bound -1 yields a zero-length array, so AnyAttr starts empty instead of
    ''' Nothing. XmlSerializer needs this public parameterless constructor to create instances while
    ''' reading.
    ''' </summary>
    Sub New()
        ReDim anyAttrField(-1) 'Netřeba řešit !!!! při vytvoření specifikovat 
    End Sub

End Class
End Namespace
