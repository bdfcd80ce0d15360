' Models a text value that XmlSerializer reads and writes as an element's character content, with
' an optional language code attribute, an object identifier attribute and any other attributes
' found on the element. The long XmlInclude list registers the derived classes with the
' serializer. When a member declared as TextType holds one of those subclasses, it is written with
' an xsi:type marker and read back as that subclass. The derived types shown in WSFenixService.vb
' declare no members of their own and only place this same shape under another XML namespace. Each
' property passes straight through to its backing field, so callers and the serializer share one
' state with no validation or conversion.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladPuvodniCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladPuvodniCislo1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(JednotkaUzemniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(JednotkaUzemni1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KapitolaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpracovaniVysledekTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaTextType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaText1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetStatusType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NarokDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiDokladCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(_PopisType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Popis1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizaceInkasujiciUcetBankovniCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervaceCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervaceCislo1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CisloJednaciType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OperaceTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladTextType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiPolozkaTextType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(JednotkaZaznamovaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(JednotkaZaznamova1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MistoFinancniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniPolozkaTextType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ParagrafType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetBankovniInkasovanyCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PracovnikOrganizacniSlozkaStatuType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladStatusType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpracovaniVysledekTextType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EdsSmvsAkceType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EdsSmvsAkce1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DavkaZpracovaniStatusType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZdrojType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZakazkaVerejnaCisloEvidencniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZakazkaVerejnaCisloEvidencni1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaRozpoctovaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladOpravnyCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TextDoprovodnyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolVariabilniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolVariabilni1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolSpecifickyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SymbolSpecificky1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizaceInkasujiciUcetBankaKodType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UcelType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Ucel1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpracovaniVysledekIDType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpracovaniStavType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PracovnikKapitolaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiIdentifikatorExterniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(_ZnakUcelovyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZnakUcelovy1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervaceDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PoznamkaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Poznamka1Type)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervaceTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StrukturaPrijmovaVydajovaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(_NazevType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserNameType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjectUnitIdType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TextType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZpravaNazevType))>  _
    Partial Public Class TextType
        
        ''' <summary>
        ''' Backing field for the language code attribute. It is written only when
        ''' jazykKodFieldSpecified is True, so assigning a value here alone does not put the
        ''' attribute into the output.
        ''' </summary>
        Private jazykKodField As EjazykType
        
        ''' <summary>
        ''' Companion flag the serializer reads through jazykKodSpecified. It starts False, so a new
        ''' instance emits no jazykKod attribute until a caller sets it to True.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        ''' <summary>
        ''' Backing field for objektID. When it is Nothing, XmlSerializer omits the attribute
        ''' entirely rather than writing an empty one.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Holds attributes on the element that match none of the declared members, so they survive
        ''' a read-then-write round trip. Nothing means no extra attributes are written.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        ''' <summary>
        ''' Serialized as the jazykKod attribute, but only while jazykKodSpecified is True. On
        ''' reading, the serializer sets that flag to True whenever the attribute is present.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As EjazykType
            Get
                Return Me.jazykKodField
            End Get
            Set
                Me.jazykKodField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML itself. The serializer recognizes it by the
        ''' Specified suffix and uses it to decide whether jazykKod is emitted. For example,
        ''' jazykKod set with this left False yields an element with no jazykKod attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                ' Callers that assign jazykKod must also set this to True for the value to be
                ' sent.
                Me.jazykKodFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Mapped to the xs:token schema type. The string is stored and written exactly as given;
        ''' this class does no whitespace collapsing.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute gathers every unmatched attribute here on deserialization, including
        ''' those from other namespaces. On serialization, each array entry is written back onto the
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                ' Arrays are reference types, so the caller's array itself is kept. Later changes
                ' to its entries appear in the next serialization.
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText makes this the element's character content rather than a child element. For
        ''' example, Value "abc" with objektID "x1" is written as an element carrying objektID="x1"
        ''' whose inner text is abc.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Assigning Nothing leaves the element without text content when it is written.
                Me.valueField = value
            End Set
        End Property
    End Class
    
End Namespace
