' Maps elements and attributes of several XML schema namespaces onto plain properties so that the
' XmlSerializer can read and write them, for example inside SOAP messages. Each class keeps one
' private backing field per property, and its accessors only pass values through, so nothing here
' validates, defaults or copies data, and a reference property left as Nothing is simply omitted
' from the output. Attributes on the classes steer the serializer. XmlType fixes the schema name
' and namespace, and XmlInclude names the derived types it must accept in place of a base.
' XmlAttribute and XmlText decide whether a property becomes an attribute or the element text, and
' XmlAnyAttribute collects attributes that match no property. InboxType is the top-level holder:
' it carries exactly one of four element kinds, and those are built from the smaller value types
' declared further down.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    ''' <summary>
    ''' Adds nothing to TextType. Its XmlInclude exists so that the serializer knows
    ''' ZnakUcelovy1Type in advance and can write or read it, tagged with xsi:type, wherever this
    ''' type is declared.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(ZnakUcelovy1Type)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class _ZnakUcelovyType
        Inherits TextType
        
    End Class
    
    ''' <summary>
    ''' Adds no members to TextType. The XmlInclude lets a Poznamka1Type instance stand in for this
    ''' type during serialization without the serializer rejecting it as an unknown type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(Poznamka1Type)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class PoznamkaType
        Inherits TextType
        
    End Class
    
    ''' <summary>
    ''' Sits in the CoreComponentTypes namespace, unlike the Risre types above. Its only role beyond
    ''' TextType is to register DokladDruhType as an accepted derived type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDruhType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class _NazevType
        Inherits TextType
        
    End Class
    
    ''' <summary>
    ''' Wraps a single ZpravaId. The serializer writes it as a child element in the Messaging
    ''' namespace, the namespace of this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaPozadavekType
        
        ''' <summary>
        ''' Nothing until a caller assigns it; while it is Nothing, the ZpravaId element is omitted
        ''' from the serialized request.
        ''' </summary>
        Private zpravaIdField As MessageIdType
        
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries the header data for one entry of a SeznamZpravType list. Every property becomes a
    ''' child element in the Messaging namespace, except IC and TypDatoveZpravy, whose XmlElement
    ''' attributes place them in the Common namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class ZpravaType
        
        Private zpravaIdField As MessageIdType
        
        ''' <summary>
        ''' Shares MessageIdType with ZpravaId, so the two identifiers have the same shape. Nothing
        ''' here links or checks them against each other.
        ''' </summary>
        Private refIdPrenosuField As MessageIdType
        
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' Creation and publication times are kept as separate DatumCasType values. The class does
        ''' not compare them or enforce any order between them.
        ''' </summary>
        Private zpravaDatumVytvoreniField As DatumCasType
        
        Private zpravaDatumPublikaceField As DatumCasType
        
        Private zpravaStatusField As ZpravaStatusType
        
        Private typDatoveZpravyField As TypDatoveZpravyType
        
        Private zpravaNazevField As ZpravaNazevType
        
        Public Property ZpravaId() As MessageIdType
            Get
                Return Me.zpravaIdField
            End Get
            Set
                Me.zpravaIdField = value
            End Set
        End Property
        
        Public Property RefIdPrenosu() As MessageIdType
            Get
                Return Me.refIdPrenosuField
            End Get
            Set
                Me.refIdPrenosuField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The namespace override applies only to this element. Reading XML in which IC sits in the
        ''' Messaging namespace would leave this property Nothing instead of failing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        Public Property ZpravaDatumVytvoreni() As DatumCasType
            Get
                Return Me.zpravaDatumVytvoreniField
            End Get
            Set
                Me.zpravaDatumVytvoreniField = value
            End Set
        End Property
        
        Public Property ZpravaDatumPublikace() As DatumCasType
            Get
                Return Me.zpravaDatumPublikaceField
            End Get
            Set
                Me.zpravaDatumPublikaceField = value
            End Set
        End Property
        
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like IC, this element belongs to the Common namespace. Here it is a single value,
        ''' whereas SeznamZpravPozadavekType holds an array of the same type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        Public Property ZpravaNazev() As ZpravaNazevType
            Get
                Return Me.zpravaNazevField
            End Get
            Set
                Me.zpravaNazevField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A date-and-time value together with optional attributes. The XmlInclude lets DatumCasType1,
    ''' which has the same schema name in the Risre namespace, appear wherever this base type is
    ''' expected.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumCasType1)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class DatumCasType
        
        ''' <summary>
        ''' Serialized as the objektID attribute with the xs:token type. Left as Nothing, the
        ''' attribute is not written.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Receives every attribute on the element that has no matching property. Each one is
        ''' written back unchanged on output, so unknown attributes survive a read-then-write round
        ''' trip.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' A Date is a value type, so an element read without text cannot leave it Nothing; an
        ''' unset value serializes as the default Date.
        ''' </summary>
        Private valueField As Date
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlText with no DataType maps the Date to xs:dateTime, so the time of day is kept in the
        ''' element text. DatumType differs here by writing the date only.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Needed because the Risre schema defines its own DatumCasType. TypeName keeps that schema
    ''' name while the .NET class takes a suffix to avoid clashing with the base, and serialized
    ''' instances carry xsi:type in the Risre namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumCasType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class DatumCasType1
        Inherits DatumCasType
        
    End Class
    
    ''' <summary>
    ''' A code value held as element text, described by codelist attributes. The XmlInclude admits
    ''' TypDatoveZpravyType, which is how ZpravaType and SeznamZpravPozadavekType can hold their
    ''' TypDatoveZpravy values.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(TypDatoveZpravyType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class KodType
        
        ''' <summary>
        ''' The three ciselnik properties are independent token attributes. The class enforces no
        ''' rule that they appear together.
        ''' </summary>
        Private ciselnikIDField As String
        
        Private ciselnikSpravceIDField As String
        
        Private ciselnikVerzeIDField As String
        
        Private kodJmenoField As String
        
        ''' <summary>
        ''' EjazykType is a value type and cannot be Nothing, so jazykKodSpecified decides whether
        ''' the attribute is present at all.
        ''' </summary>
        Private jazykKodField As EjazykType
        
        ''' <summary>
        ''' Defaults to False. A caller who sets jazykKod without also setting this to True gets no
        ''' jazykKod attribute in the output.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikID() As String
            Get
                Return Me.ciselnikIDField
            End Get
            Set
                Me.ciselnikIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikSpravceID() As String
            Get
                Return Me.ciselnikSpravceIDField
            End Get
            Set
                Me.ciselnikSpravceIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikVerzeID() As String
            Get
                Return Me.ciselnikVerzeIDField
            End Get
            Set
                Me.ciselnikVerzeIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property kodJmeno() As String
            Get
                Return Me.kodJmenoField
            End Get
            Set
                Me.kodJmenoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an attribute only while jazykKodSpecified is True. When reading, the
        ''' serializer sets that flag to True if the attribute was present.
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
        ''' XmlIgnore keeps this flag out of the XML. The serializer pairs it with jazykKod by its
        ''' name ending in Specified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                Me.jazykKodFieldSpecified = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The code itself is the element text, typed as xs:token, so its whitespace collapses
        ''' under schema rules.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="token")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A list of ZpravaType entries next to a separate count element. The class never derives
    ''' PocetZprav from the array length, so a caller who fills both must keep them consistent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravType
        
        ''' <summary>
        ''' Nothing or an empty array means no Zprava elements are written. On reading, the
        ''' serializer builds the array from every Zprava element it finds.
        ''' </summary>
        Private zpravaField() As ZpravaType
        
        Private pocetZpravField As PocetType
        
        ''' <summary>
        ''' With XmlElement rather than XmlArray, each entry becomes a Zprava element directly under
        ''' this type, with no wrapper element around them. For example, three entries produce three
        ''' sibling Zprava elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Zprava")>  _
        Public Property Zprava() As ZpravaType()
            Get
                Return Me.zpravaField
            End Get
            Set
                Me.zpravaField = value
            End Set
        End Property
        
        Public Property PocetZprav() As PocetType
            Get
                Return Me.pocetZpravField
            End Get
            Set
                Me.pocetZpravField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A count or number kept as text, with optional unit attributes. Its XmlInclude list names
    ''' every derived type the serializer must accept in its place, RokType among them.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaCisloType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class PocetType
        
        ''' <summary>
        ''' Together with jednotkaCiselnikID, this attribute qualifies the number. Neither is
        ''' required by the class, and neither is checked against the other.
        ''' </summary>
        Private jednotkaKodField As String
        
        Private jednotkaCiselnikIDField As String
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaKod() As String
            Get
                Return Me.jednotkaKodField
            End Get
            Set
                Me.jednotkaKodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaCiselnikID() As String
            Get
                Return Me.jednotkaCiselnikIDField
            End Get
            Set
                Me.jednotkaCiselnikIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The value is declared as xs:integer but stored in a String, so the digits pass through
        ''' exactly as written rather than going through a .NET numeric type.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="integer")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Inherits the integer text and attributes of PocetType and adds no members. The XmlInclude
    ''' lets AplikaceHlavickaRokType be used wherever RokType is declared.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class RokType
        Inherits PocetType
        
    End Class
    
    ''' <summary>
    ''' A filter for listing items; every criterion is optional and left out while Nothing. Nothing
    ''' here checks that ZpravaDatumVytvoreniOd falls on or before ZpravaDatumVytvoreniDo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravPozadavekType
        
        ''' <summary>
        ''' Typed as a subclass of IndikatorXmlType, so the filter flag serializes as the element
        ''' text true or false.
        ''' </summary>
        Private zobrazitHromadneZpravyField As ZobrazitHromadneZpravyType
        
        ''' <summary>
        ''' The From and To bounds use DatumType, so they carry a date with no time of day.
        ''' ZpravaType, by contrast, holds full DatumCasType timestamps.
        ''' </summary>
        Private zpravaDatumVytvoreniOdField As DatumType
        
        Private zpravaDatumVytvoreniDoField As DatumType
        
        Private icField As SubjektICOType
        
        Private zpravaStatusField As ZpravaStatusType
        
        ''' <summary>
        ''' An array, so a request may name several data message types. Each one becomes its own
        ''' TypDatoveZpravy element.
        ''' </summary>
        Private typDatoveZpravyField() As TypDatoveZpravyType
        
        Private davkaIdZpracovaniField As MessageIdType
        
        Public Property ZobrazitHromadneZpravy() As ZobrazitHromadneZpravyType
            Get
                Return Me.zobrazitHromadneZpravyField
            End Get
            Set
                Me.zobrazitHromadneZpravyField = value
            End Set
        End Property
        
        Public Property ZpravaDatumVytvoreniOd() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniOdField
            End Get
            Set
                Me.zpravaDatumVytvoreniOdField = value
            End Set
        End Property
        
        Public Property ZpravaDatumVytvoreniDo() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniDoField
            End Get
            Set
                Me.zpravaDatumVytvoreniDoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The explicit element name and Common namespace apply to every array entry. No wrapper
        ''' element surrounds them, just as with SeznamZpravType.Zprava.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        Public Property DavkaIdZpracovani() As MessageIdType
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set
                Me.davkaIdZpracovaniField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A Boolean carried as element text, with the usual objektID and any-attribute pair.
    ''' PriznakType and ZobrazitHromadneZpravyType are registered as derived types that the
    ''' serializer accepts here.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(PriznakType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZobrazitHromadneZpravyType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class IndikatorXmlType
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Read from text, only the xs:boolean forms true, false, 1 and 0 are accepted. On output,
        ''' the serializer writes true or false.
        ''' </summary>
        Private valueField As Boolean
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A calendar date with optional attributes. Four derived types are registered, so a property
    ''' declared as DatumType may hold any of them and serialize with xsi:type.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class DatumType
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As Date
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date makes the serializer write only the date part, so any time held in the
        ''' Date is dropped on output.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Maps the Risre schema's own DatumType under the same schema name, in a different namespace
    ''' from its base. It repeats three of the base's XmlInclude entries so that those subtypes are
    ''' also accepted where DatumType1 is declared.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class DatumType1
        Inherits DatumType
        
    End Class
    
    ''' <summary>
    ''' The outer container, holding exactly one child element that may be any of four kinds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class InboxType
        
        ''' <summary>
        ''' Typed as Object, so it can hold any of the four classes named on Item. The class does
        ''' not restrict what is assigned here.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' The element name read from the XML chooses which class is created. On output, the
        ''' runtime type chooses the element name, so a SeznamZpravType value is written as
        ''' SeznamZpravVypis. A value of any other type makes serialization fail.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", GetType(SeznamZpravPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", GetType(SeznamZpravType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", GetType(ZpravaChybaType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", GetType(ZpravaPozadavekType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
End Namespace
