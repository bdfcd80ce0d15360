' Holds classes that XmlSerializer turns to and from XML. Small wrapper classes (KodType,
' PocetType, IndikatorXmlType, DatumType, IDType) pair one text value with optional attributes.
' Composite classes nest those wrappers as child elements. DavkaBankaUcetVlastnikType holds
' Polozka entries, each with a BankaUcetType whose Vlastnik is a BankaUcetVlastnikType.
' DavkaBankaUcetVlastnikVysledekType and SeznamBankaUcetVlastnikOdpovedType return Polozka entries
' that pair a flag with a ZpracovaniHlaseniType, and InboxType carries one of four bodies chosen
' by the runtime type of its Item. Every property is a plain get/set over its own private field,
' so the classes share no state, need no call order and check nothing: the serialization
' attributes alone fix the XML shape, and RokType and DatumType1 add no members beyond a different
' XML type identity.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
	
	'''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VykazTypType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TypDatoveZpravyType))>  _
    Public Class KodType
        
        ''' <summary>
        ''' Backs ciselnikID, which is written as an XML attribute rather than a child element. When
        ''' the field is Nothing the serializer leaves the attribute out, so an unset identifier
        ''' gives no attribute instead of an empty one.
        ''' </summary>
        Private ciselnikIDField As String
        
        ''' <summary>
        ''' Same attribute handling as ciselnikIDField: Nothing means the attribute is absent from
        ''' the output.
        ''' </summary>
        Private ciselnikSpravceIDField As String
        
        ''' <summary>
        ''' Also an optional attribute. The class does not tie it to ciselnikID, so any combination
        ''' of the three identifiers can be set or left Nothing.
        ''' </summary>
        Private ciselnikVerzeIDField As String
        
        ''' <summary>
        ''' Plain attribute without a DataType. It goes into the XML exactly as the string is set,
        ''' and is omitted when Nothing.
        ''' </summary>
        Private kodJmenoField As String
        
        ''' <summary>
        ''' Holds the language attribute value. It is written only when jazykKodFieldSpecified is
        ''' True, so setting this field alone has no effect on the output.
        ''' </summary>
        Private jazykKodField As jazykType
        
        ''' <summary>
        ''' XmlSerializer pairs a Boolean property named after another property plus "Specified"
        ''' with that property. On writing it emits jazykKod only if this flag is True. On reading
        ''' it sets the flag to True when the attribute was present. The property over it is marked
        ''' XmlIgnore, so the flag itself never appears in the XML.
        ''' </summary>
        Private jazykKodFieldSpecified As Boolean
        
        Private objektIDField As String
        
        ''' <summary>
        ''' Collects attributes on the element that match none of the named attribute properties, so
        ''' that reading and then writing an element keeps them. It is Nothing when no such
        ''' attributes were read or none were set.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Becomes the element's text content rather than a child element, so the attributes above
        ''' and this value all sit on one element.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikID() As String
            Get
                Return Me.ciselnikIDField
            End Get
            Set
                Me.ciselnikIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikSpravceID() As String
            Get
                Return Me.ciselnikSpravceIDField
            End Get
            Set
                Me.ciselnikSpravceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property ciselnikVerzeID() As String
            Get
                Return Me.ciselnikVerzeIDField
            End Get
            Set
                Me.ciselnikVerzeIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property kodJmeno() As String
            Get
                Return Me.kodJmenoField
            End Get
            Set
                Me.kodJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property jazykKod() As jazykType
            Get
                Return Me.jazykKodField
            End Get
            Set
                ' A caller who wants the language written must also set jazykKodSpecified to True.
                ' Otherwise this value is kept in memory but dropped from the XML.
                Me.jazykKodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property jazykKodSpecified() As Boolean
            Get
                Return Me.jazykKodFieldSpecified
            End Get
            Set
                Me.jazykKodFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravType
        
        ''' <summary>
        ''' Because of the XmlElement("Zprava") mapping there is no wrapper element: each array
        ''' entry becomes its own Zprava element directly inside the parent. An array left as
        ''' Nothing writes no Zprava elements at all.
        ''' </summary>
        Private zpravaField() As ZpravaType
        
        ''' <summary>
        ''' Carries the count as a separate element. The class does not derive it from the length of
        ''' the Zprava array, so code that fills the object must set both. For example, with three
        ''' Zprava entries PocetZprav stays Nothing until a PocetType whose Value is "3" is
        ''' assigned.
        ''' </summary>
        Private pocetZpravField As PocetType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Zprava")>  _
        Public Property Zprava() As ZpravaType()
            Get
                Return Me.zpravaField
            End Get
            Set
                Me.zpravaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZprav() As PocetType
            Get
                Return Me.pocetZpravField
            End Get
            Set
                Me.pocetZpravField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PreuctovaniSkutecnostiPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaCisloType))>  _
    Public Class PocetType
        
        ''' <summary>
        ''' Optional unit attribute. Like the other attribute-backed fields it is left out of the
        ''' XML when Nothing.
        ''' </summary>
        Private jednotkaKodField As String
        
        ''' <summary>
        ''' Optional attribute naming where jednotkaKod comes from. Nothing in the class requires it
        ''' to be set together with jednotkaKod.
        ''' </summary>
        Private jednotkaCiselnikIDField As String
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' The text is typed as an integer in XML but held as a String. Values beyond the range of
        ''' Long can therefore still be carried, but callers must parse it before doing arithmetic
        ''' and must format it back as text.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaKod() As String
            Get
                Return Me.jednotkaKodField
            End Get
            Set
                Me.jednotkaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaCiselnikID() As String
            Get
                Return Me.jednotkaCiselnikIDField
            End Get
            Set
                Me.jednotkaCiselnikIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="integer")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Takes any string. Whether the content really is an integer is not checked here,
                ' so a value such as "12" and one that is not numeric are both stored as given.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType))>  _
    Public Class RokType
        Inherits PocetType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SeznamZpravPozadavekType
        
        ''' <summary>
        ''' Uses the element name ZobrazitHromadneZpravy, because no XmlElement name is given. The
        ''' type is one of those listed in IndikatorXmlType's XmlInclude set, whose content is a
        ''' Boolean text value. Left as Nothing, the element is omitted.
        ''' </summary>
        Private zobrazitHromadneZpravyField As ZobrazitHromadneZpravyType
        
        ''' <summary>
        ''' Lower end of the creation-date filter. It is a DatumType reference, so Nothing omits the
        ''' element, while an assigned DatumType always writes its Date value.
        ''' </summary>
        Private zpravaDatumVytvoreniOdField As DatumType
        
        ''' <summary>
        ''' Upper end of the same range. The class does not check that it lies after
        ''' ZpravaDatumVytvoreniOdField, so a reversed range is sent unchanged.
        ''' </summary>
        Private zpravaDatumVytvoreniDoField As DatumType
        
        ''' <summary>
        ''' Serialized in a different XML namespace from the rest of this class, as set by the
        ''' XmlElement attribute on IC. A reader that expects the element in the class's own
        ''' namespace will not match it.
        ''' </summary>
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' Optional status filter, written as a ZpravaStatus child element when not Nothing.
        ''' </summary>
        Private zpravaStatusField As ZpravaStatusType
        
        ''' <summary>
        ''' Written without a wrapper as repeated TypDatoveZpravy elements in the same other
        ''' namespace as IC. For example, an array of two entries yields two sibling TypDatoveZpravy
        ''' elements. TypDatoveZpravyType is listed in KodType's XmlInclude set, so each entry
        ''' carries a code value with KodType's attributes.
        ''' </summary>
        Private typDatoveZpravyField() As TypDatoveZpravyType
        
        ''' <summary>
        ''' Optional identifier filter, written as DavkaIdZpracovani when set.
        ''' </summary>
        Private davkaIdZpracovaniField As MessageIdType
        
        '''<remarks/>
        Public Property ZobrazitHromadneZpravy() As ZobrazitHromadneZpravyType
            Get
                Return Me.zobrazitHromadneZpravyField
            End Get
            Set
                Me.zobrazitHromadneZpravyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumVytvoreniOd() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniOdField
            End Get
            Set
                Me.zpravaDatumVytvoreniOdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaDatumVytvoreniDo() As DatumType
            Get
                Return Me.zpravaDatumVytvoreniDoField
            End Get
            Set
                Me.zpravaDatumVytvoreniDoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpravaStatus() As ZpravaStatusType
            Get
                Return Me.zpravaStatusField
            End Get
            Set
                Me.zpravaStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", [Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TypDatoveZpravy() As TypDatoveZpravyType()
            Get
                Return Me.typDatoveZpravyField
            End Get
            Set
                Me.typDatoveZpravyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DavkaIdZpracovani() As MessageIdType
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set
                Me.davkaIdZpracovaniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlastnikOsobaNepodnikajiciPriznakType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PriznakType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZobrazitHromadneZpravyType))>  _
    Public Class IndikatorXmlType
        
        ''' <summary>
        ''' Optional attribute on the indicator element, omitted when Nothing.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Keeps attributes with no matching property across a read and write, as in KodType.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Written as the element's text, "true" or "false". Being a Boolean it is never Nothing,
        ''' so an instance that was never assigned still writes false rather than omitting the
        ''' value.
        ''' </summary>
        Private valueField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Boolean
            Get
                ' A value type is returned, so callers cannot tell an explicit false from a value
                ' that was never set.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DatumType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VlastnikNarozeniDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType))>  _
    Public Class DatumType
        
        ''' <summary>
        ''' Optional attribute, omitted when Nothing.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Unmatched attributes from a read are kept here and written back out.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Serialized with the XML date type, so only the calendar day is written and any
        ''' time-of-day part is dropped. A Date is never Nothing, so an instance whose Value was
        ''' never set writes the Date default, year 1, instead of leaving the text empty.
        ''' </summary>
        Private valueField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                ' Values read back from XML carry a midnight time, because the text holds only the
                ' day.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DatumType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetAktualizaceDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SplatnostDatumType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDatumType))>  _
    Public Class DatumType1
        Inherits DatumType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class InboxType
        
        ''' <summary>
        ''' Holds one of four body types. When writing, the serializer picks the element name from
        ''' the runtime type: a SeznamZpravType instance becomes SeznamZpravVypis, and a
        ''' ZpravaChybaType becomes ZpravaChyba. Assigning an object of any other type makes
        ''' serialization fail. When reading, Item receives an instance of the type mapped to
        ''' whichever of the four elements was found.
        ''' </summary>
        Private itemField As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", GetType(SeznamZpravPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", GetType(SeznamZpravType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", GetType(ZpravaChybaType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", GetType(ZpravaPozadavekType))>  _
        Public Property Item() As Object
            Get
                ' Callers must test the runtime type, for example with TypeOf, before casting,
                ' since the declared type is Object.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaBankaUcetVlastnikVysledekType
        
        ''' <summary>
        ''' Result entries are written as repeated Polozka elements with no wrapper, one per array
        ''' item, and the array is Nothing-safe in that Nothing writes none.
        ''' </summary>
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        ''' <summary>
        ''' Per-entry flag element. PriznakType is listed in IndikatorXmlType's XmlInclude set, so
        ''' it carries a Boolean text value.
        ''' </summary>
        Private zpracovaniPriznakField As PriznakType
        
        ''' <summary>
        ''' Detailed outcome for this entry. It is a separate element, and nothing in the class
        ''' keeps it consistent with ZpracovaniPriznakField.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        ''' <summary>
        ''' Written as a Cislo attribute typed as a positive integer in the XML, but stored as a
        ''' String. The class does not check that the text is a number greater than zero.
        ''' </summary>
        Private cisloField As String
        
        '''<remarks/>
        Public Property ZpracovaniPriznak() As PriznakType
            Get
                Return Me.zpracovaniPriznakField
            End Get
            Set
                Me.zpracovaniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniType
        
        ''' <summary>
        ''' Summary element. The class does not compute it from the Polozka entries, so it only
        ''' reflects them if whoever fills the object makes it so.
        ''' </summary>
        Private typMaximumField As ZpracovaniVysledekTypType
        
        ''' <summary>
        ''' Individual result messages, written as repeated Polozka elements without a wrapper. The
        ''' array may be Nothing, which writes none.
        ''' </summary>
        Private polozkaField() As ZpracovaniHlaseniTypePolozka
        
        '''<remarks/>
        Public Property TypMaximum() As ZpracovaniVysledekTypType
            Get
                Return Me.typMaximumField
            End Get
            Set
                Me.typMaximumField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As ZpracovaniHlaseniTypePolozka()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniTypePolozka
        
        ''' <summary>
        ''' Kind of this one result message. It shares its type with
        ''' ZpracovaniHlaseniType.TypMaximum, so values can be compared directly.
        ''' </summary>
        Private typField As ZpracovaniVysledekTypType
        
        ''' <summary>
        ''' Identifier of the result message, written as an ID child element.
        ''' </summary>
        Private idField As ZpracovaniVysledekIDType
        
        ''' <summary>
        ''' Message text, written as a Text child element. The three fields are independent and any
        ''' of them may be Nothing.
        ''' </summary>
        Private textField As ZpracovaniVysledekTextType
        
        '''<remarks/>
        Public Property Typ() As ZpracovaniVysledekTypType
            Get
                Return Me.typField
            End Get
            Set
                Me.typField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ID() As ZpracovaniVysledekIDType
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As ZpracovaniVysledekTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaBankaUcetVlastnikType
        
        ''' <summary>
        ''' Identifier of the whole request. DavkaIdExterniType is listed in IDType's XmlInclude
        ''' set, so its text is typed as an XML ID.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        ''' <summary>
        ''' Written as a MistoFinancni child element, or omitted when Nothing.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        ''' <summary>
        ''' Entries of the request, written as repeated Polozka elements directly under the parent.
        ''' Each entry carries its own Cislo attribute, and nothing here checks that those numbers
        ''' are unique or in sequence.
        ''' </summary>
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikType
        
        '''<remarks/>
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DavkaIdExterniType))>  _
    Public Class IDType
        
        ''' <summary>
        ''' Element text typed as XML ID. Inside one XML document such values are meant to be
        ''' distinct, but this class stores whatever string it is given.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="ID")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaSeznamPolozkaBankaUcetVlastnikType
        
        ''' <summary>
        ''' The one payload element of an entry. When Nothing, the entry is written with only its
        ''' Cislo attribute.
        ''' </summary>
        Private bankaUcetField As BankaUcetType
        
        ''' <summary>
        ''' Positive-integer attribute kept as a String, with the same lack of checking as the Cislo
        ''' on the result entries.
        ''' </summary>
        Private cisloField As String
        
        '''<remarks/>
        Public Property BankaUcet() As BankaUcetType
            Get
                Return Me.bankaUcetField
            End Get
            Set
                Me.bankaUcetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class BankaUcetType
        
        ''' <summary>
        ''' Optional Stat child element. All five fields of this class are independent references,
        ''' so any subset may be set, and each one left Nothing is omitted from the XML.
        ''' </summary>
        Private statField As BankaUcetStatType
        
        Private kodField As BankaUcetKodType
        
        ''' <summary>
        ''' Cislo and IBAN are separate elements. The class neither requires one of them nor forbids
        ''' setting both.
        ''' </summary>
        Private cisloField As BankaUcetCisloType
        
        Private iBANField As BankaUcetIBANType
        
        ''' <summary>
        ''' Nested owner data, written as a Vlastnik child element that holds the
        ''' BankaUcetVlastnikType fields.
        ''' </summary>
        Private vlastnikField As BankaUcetVlastnikType
        
        '''<remarks/>
        Public Property Stat() As BankaUcetStatType
            Get
                Return Me.statField
            End Get
            Set
                Me.statField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Kod() As BankaUcetKodType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Cislo() As BankaUcetCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IBAN() As BankaUcetIBANType
            Get
                Return Me.iBANField
            End Get
            Set
                Me.iBANField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vlastnik() As BankaUcetVlastnikType
            Get
                Return Me.vlastnikField
            End Get
            Set
                Me.vlastnikField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class BankaUcetVlastnikType
        
        ''' <summary>
        ''' Type element for the owner. The class does not make the other fields depend on its
        ''' value.
        ''' </summary>
        Private typField As VlastnikTypType
        
        ''' <summary>
        ''' Written in another XML namespace from the rest of this class, as set by the XmlElement
        ''' attribute on IC, just like IC in SeznamZpravPozadavekType.
        ''' </summary>
        Private icField As SubjektICOType
        
        ''' <summary>
        ''' Also written in that other namespace rather than the class's own.
        ''' </summary>
        Private dICField As DICType
        
        ''' <summary>
        ''' Name as one element, alongside separate Jmeno and Prijmeni elements. Nothing here
        ''' chooses between the two forms, so the caller decides which to fill.
        ''' </summary>
        Private nazevField As VlastnikNazevType
        
        ''' <summary>
        ''' The type is listed in IndikatorXmlType's XmlInclude set, so it carries a Boolean text
        ''' value, which writes false if it was never assigned.
        ''' </summary>
        Private osobaNepodnikajiciPriznakField As VlastnikOsobaNepodnikajiciPriznakType
        
        Private jmenoField As VlastnikJmenoType
        
        Private prijmeniField As VlastnikPrijmeniType
        
        ''' <summary>
        ''' The type is listed in DatumType's XmlInclude set, so the value is written as a calendar
        ''' day with the time of day dropped.
        ''' </summary>
        Private narozeniDatumField As VlastnikNarozeniDatumType
        
        '''<remarks/>
        Public Property Typ() As VlastnikTypType
            Get
                Return Me.typField
            End Get
            Set
                Me.typField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property IC() As SubjektICOType
            Get
                Return Me.icField
            End Get
            Set
                Me.icField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property DIC() As DICType
            Get
                Return Me.dICField
            End Get
            Set
                Me.dICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Nazev() As VlastnikNazevType
            Get
                Return Me.nazevField
            End Get
            Set
                Me.nazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OsobaNepodnikajiciPriznak() As VlastnikOsobaNepodnikajiciPriznakType
            Get
                Return Me.osobaNepodnikajiciPriznakField
            End Get
            Set
                Me.osobaNepodnikajiciPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Jmeno() As VlastnikJmenoType
            Get
                Return Me.jmenoField
            End Get
            Set
                Me.jmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prijmeni() As VlastnikPrijmeniType
            Get
                Return Me.prijmeniField
            End Get
            Set
                Me.prijmeniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarozeniDatum() As VlastnikNarozeniDatumType
            Get
                Return Me.narozeniDatumField
            End Get
            Set
                Me.narozeniDatumField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SeznamBankaUcetVlastnikOdpovedType
        
        ''' <summary>
        ''' Uses the same entry type as DavkaBankaUcetVlastnikVysledekType.Polozka, so an array can
        ''' be moved between the two classes without conversion. It is written the same way, as
        ''' repeated Polozka elements with no wrapper.
        ''' </summary>
        Private polozkaField() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaSeznamPolozkaBankaUcetVlastnikVysleddekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
End Namespace
