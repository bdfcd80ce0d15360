' Defines plain data classes that XmlSerializer turns into XML and back. They cover a base64
' binary payload with its subtypes, a decimal-valued element with percentage subtypes, partner
' identification choices, overview rows with financial amounts, count rows, and equity, cash and
' annex sections. No class holds logic: each property reads or writes one private field. The XML
' attributes on classes and properties decide element and attribute names, namespaces, text
' content, and which concrete class an element maps to. Objects nest by reference, so a message is
' a tree that callers fill top-down before serializing, or walk after deserializing. Option Strict
' Off lets implicit narrowing conversions and late-bound calls compile in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GrafikaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZvukType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObrazType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PrilohaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptedMessageType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BinarniDataType1))>  _
    Public Class BinarniDataType
        
        ''' <summary>
        ''' BinarniDataType heads the payload family, and its XmlInclude list registers seven
        ''' subtypes so the serializer can recognise them wherever the base type is declared. One of
        ''' these is BinarniDataType1, which adds no members and reuses the XML type name
        ''' BinarniDataType in a second namespace. Its instances therefore differ from the base only
        ''' in the namespace of the xsi:type written for them.
        ''' </summary>
        Private dataFormatField As String
        
        ''' <summary>
        ''' File name written as an attribute next to the payload. Nothing leaves the attribute out,
        ''' while an empty string writes it with an empty value.
        ''' </summary>
        Private souborJmenoField As String
        
        ''' <summary>
        ''' encoding, characterSet and kodMIME are free strings that are never checked against the
        ''' bytes in Value. Whatever the caller sets is written as the attribute text, and Value is
        ''' encoded as base64 whatever these say.
        ''' </summary>
        Private encodingField As String
        
        Private characterSetField As String
        
        Private kodMIMEField As String
        
        ''' <summary>
        ''' Identifier attribute declared with the XML Schema token type. As with the other string
        ''' attributes, Nothing omits it from the output.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Collects attributes on the element that match no declared property. During
        ''' deserialization the serializer places them here and writes them back on serialization,
        ''' so unknown attributes survive a read-and-write cycle only while this array is kept.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Raw payload bytes, written as the element's base64 text. For example, the two bytes 0x41
        ''' 0x42 become the text QUI= and are decoded back to the same two bytes on reading.
        ''' </summary>
        Private valueField() As Byte
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property dataFormat() As String
            Get
                ' dataFormat is serialized with the token data type. The getter and setter
                ' themselves apply no normalisation or validation, so whatever string is assigned
                ' is what the serializer receives.
                Return Me.dataFormatField
            End Get
            Set
                Me.dataFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property souborJmeno() As String
            Get
                Return Me.souborJmenoField
            End Get
            Set
                Me.souborJmenoField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property encoding() As String
            Get
                Return Me.encodingField
            End Get
            Set
                Me.encodingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property characterSet() As String
            Get
                Return Me.characterSetField
            End Get
            Set
                Me.characterSetField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property kodMIME() As String
            Get
                Return Me.kodMIMEField
            End Get
            Set
                Me.kodMIMEField = value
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
                ' Returns the same array instance the serializer filled, so editing its entries
                ' changes what is written back out.
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                ' Returns the stored array itself, not a copy. Changing an element of the returned
                ' array changes the payload that will later be serialized.
                Return Me.valueField
            End Get
            Set
                ' The setter keeps the caller's array reference, so later changes the caller makes
                ' to that array also reach this object. Nothing leaves the element without text
                ' content.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EncryptedMessageType
        Inherits BinarniDataType
        
        ''' <summary>
        ''' keyId is the only member added to BinarniDataType; all base attributes and the base64
        ''' text still come from the base class. Because the base lists this class in XmlInclude, an
        ''' instance stored in a property declared as BinarniDataType is written with an xsi:type
        ''' that names this class's XML type and namespace.
        ''' </summary>
        Private keyIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property keyId() As String
            Get
                Return Me.keyIdField
            End Get
            Set
                ' Stored without checks; Nothing omits the keyId attribute while the inherited
                ' payload is still written.
                Me.keyIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BinarniDataType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class BinarniDataType1
        Inherits BinarniDataType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class DobrovolnySvazekObciClenType
        
        ''' <summary>
        ''' Holds two child elements named after the properties, ClenIC and ClenPodil. A property
        ''' left as Nothing produces no element, so an entry can be serialized with either part
        ''' missing.
        ''' </summary>
        Private clenICField As SubjektICOType
        
        ''' <summary>
        ''' Declared as PodilProcentoType, which ProcentoType and NumerickaHodnotaType both name in
        ''' their XmlInclude lists, so the serializer knows it wherever those types are declared.
        ''' </summary>
        Private clenPodilField As PodilProcentoType
        
        '''<remarks/>
        Public Property ClenIC() As SubjektICOType
            Get
                Return Me.clenICField
            End Get
            Set
                Me.clenICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ClenPodil() As PodilProcentoType
            Get
                Return Me.clenPodilField
            End Get
            Set
                Me.clenPodilField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PodilProcentoType))>  _
    Public Class ProcentoType
        Inherits NumerickaHodnotaType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProcentoType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PodilProcentoType))>  _
    Public Class NumerickaHodnotaType
        
        ''' <summary>
        ''' Base for numeric values: the decimal in Value becomes the element's text, alongside an
        ''' optional token attribute and any extra attributes. ProcentoType derives from this class
        ''' without adding members. Both classes list PodilProcentoType in XmlInclude so it can be
        ''' mapped under either declared type.
        ''' </summary>
        Private objektIDField As String
        
        ''' <summary>
        ''' Same role as AnyAttr on BinarniDataType: attributes the class does not declare are kept
        ''' here between reading and writing.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Decimal is a value type, so an instance whose Value was never set still holds 0 and is
        ''' written with the text 0. This class offers no way to leave the value out. For example,
        ''' setting Value to 12.5D produces the text 12.5.
        ''' </summary>
        Private valueField As Decimal
        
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
        Public Property Value() As Decimal
            Get
                ' On reading, element text that is not a valid XML decimal makes deserialization
                ' fail instead of producing a value here.
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class SpoluvlastnikType
        
        ''' <summary>
        ''' Pairs two PartnerIdentifikaceType values with two PodilProcentoType values. Each
        ''' identification uses the choice-based Items array, so either one may be given by number,
        ''' name or country.
        ''' </summary>
        Private partnerIdentifikaceField As PartnerIdentifikaceType
        
        ''' <summary>
        ''' Same type as PartnerIdentifikace but a separate element. Assigning one instance to both
        ''' properties makes the serializer write its contents twice, and reading back yields two
        ''' separate objects.
        ''' </summary>
        Private spoluvlastnikIdentifikaceField As PartnerIdentifikaceType
        
        ''' <summary>
        ''' VlivProcentni and KapitalZakladniPodil share a type, so the compiler cannot catch a
        ''' value assigned to the wrong one of the two.
        ''' </summary>
        Private vlivProcentniField As PodilProcentoType
        
        Private kapitalZakladniPodilField As PodilProcentoType
        
        '''<remarks/>
        Public Property PartnerIdentifikace() As PartnerIdentifikaceType
            Get
                Return Me.partnerIdentifikaceField
            End Get
            Set
                Me.partnerIdentifikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SpoluvlastnikIdentifikace() As PartnerIdentifikaceType
            Get
                Return Me.spoluvlastnikIdentifikaceField
            End Get
            Set
                Me.spoluvlastnikIdentifikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VlivProcentni() As PodilProcentoType
            Get
                Return Me.vlivProcentniField
            End Get
            Set
                Me.vlivProcentniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KapitalZakladniPodil() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilField
            End Get
            Set
                Me.kapitalZakladniPodilField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class PartnerIdentifikaceType
        
        ''' <summary>
        ''' Each array entry becomes one child element, and the entry's runtime type picks its name:
        ''' SubjektICOType gives PartnerIC, TextType gives PartnerNazev and
        ''' PartnerNerezidentVycetType gives PartnerZeme. The array order is the element order. On
        ''' reading, each of these elements is turned back into an entry of the mapped type.
        ''' </summary>
        Private itemsField() As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(SubjektICOType)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerNazev", GetType(TextType)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Items() As Object()
            Get
                ' The array is typed only as Object, so callers must test each entry's type with
                ' TypeOf to learn which kind of identification it carries.
                Return Me.itemsField
            End Get
            Set
                ' For example, an array holding a SubjektICOType followed by a TextType is written
                ' as a PartnerIC element then a PartnerNazev element. Nothing writes no child
                ' elements at all.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class JednotkyUcetniPrehledRadekType
        
        ''' <summary>
        ''' One overview row: a partner identification, percentage shares, a code, four financial
        ''' amounts, an indicator and two thresholds. Each property maps to a child element of the
        ''' same name, and reference-typed properties left as Nothing are omitted.
        ''' </summary>
        Private partnerIdentifikaceField As PartnerIdentifikaceType
        
        Private vlivProcentniField As PodilProcentoType
        
        Private vlivKodField As VlivKodType
        
        ''' <summary>
        ''' AktivaNetto, ZdrojeCizi, NakladyCelkove and VynosyCelkove all share FinancniCastkaType.
        ''' Nothing in the types keeps them apart, so a value assigned to the wrong property is
        ''' silently written under the wrong element name.
        ''' </summary>
        Private aktivaNettoField As FinancniCastkaType
        
        Private zdrojeCiziField As FinancniCastkaType
        
        Private nakladyCelkoveField As FinancniCastkaType
        
        Private vynosyCelkoveField As FinancniCastkaType
        
        Private zaverkaUcetniKonsolidovanaField As IndikatorXmlType
        
        ''' <summary>
        ''' A second PodilProcentoType share next to VlivProcentni. The two are independent values,
        ''' and neither is derived from the other.
        ''' </summary>
        Private kapitalZakladniPodilField As PodilProcentoType
        
        ''' <summary>
        ''' The row carries its own pair of threshold amounts besides the pair on
        ''' JednotkyUcetniPrehledType. These are separate elements, and nothing here copies values
        ''' between the row and the overview.
        ''' </summary>
        Private pohledavkyVyznamnostHladinaField As FinancniCastkaType
        
        Private zavazkyVyznamnostHladinaField As FinancniCastkaType
        
        '''<remarks/>
        Public Property PartnerIdentifikace() As PartnerIdentifikaceType
            Get
                ' Same choice-based identification as in SpoluvlastnikType, so the per-entry type
                ' test described there applies to each row too.
                Return Me.partnerIdentifikaceField
            End Get
            Set
                Me.partnerIdentifikaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VlivProcentni() As PodilProcentoType
            Get
                Return Me.vlivProcentniField
            End Get
            Set
                Me.vlivProcentniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VlivKod() As VlivKodType
            Get
                Return Me.vlivKodField
            End Get
            Set
                Me.vlivKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AktivaNetto() As FinancniCastkaType
            Get
                Return Me.aktivaNettoField
            End Get
            Set
                Me.aktivaNettoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZdrojeCizi() As FinancniCastkaType
            Get
                Return Me.zdrojeCiziField
            End Get
            Set
                Me.zdrojeCiziField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NakladyCelkove() As FinancniCastkaType
            Get
                Return Me.nakladyCelkoveField
            End Get
            Set
                Me.nakladyCelkoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property VynosyCelkove() As FinancniCastkaType
            Get
                Return Me.vynosyCelkoveField
            End Get
            Set
                Me.vynosyCelkoveField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZaverkaUcetniKonsolidovana() As IndikatorXmlType
            Get
                Return Me.zaverkaUcetniKonsolidovanaField
            End Get
            Set
                Me.zaverkaUcetniKonsolidovanaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KapitalZakladniPodil() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilField
            End Get
            Set
                Me.kapitalZakladniPodilField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PohledavkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.pohledavkyVyznamnostHladinaField
            End Get
            Set
                Me.pohledavkyVyznamnostHladinaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZavazkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.zavazkyVyznamnostHladinaField
            End Get
            Set
                Me.zavazkyVyznamnostHladinaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>  _
    Public Class JednotkyUcetniPrehledType
        
        ''' <summary>
        ''' Holds the overview-level threshold amounts together with the array of rows. Each part is
        ''' an independent child element.
        ''' </summary>
        Private pohledavkyVyznamnostHladinaField As FinancniCastkaType
        
        Private zavazkyVyznamnostHladinaField As FinancniCastkaType
        
        ''' <summary>
        ''' Rows go inside a wrapper element named JednotkyUcetni, with one Radek child per array
        ''' entry. IsNullable False means an entry that is Nothing is left out rather than written
        ''' as an element marked nil. A Nothing array omits the wrapper entirely, and an empty array
        ''' writes an empty wrapper.
        ''' </summary>
        Private jednotkyUcetniField() As JednotkyUcetniPrehledRadekType
        
        '''<remarks/>
        Public Property PohledavkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.pohledavkyVyznamnostHladinaField
            End Get
            Set
                Me.pohledavkyVyznamnostHladinaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZavazkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.zavazkyVyznamnostHladinaField
            End Get
            Set
                Me.zavazkyVyznamnostHladinaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property JednotkyUcetni() As JednotkyUcetniPrehledRadekType()
            Get
                ' Returns the live array. To add a row, build a larger array and assign it,
                ' because .NET arrays cannot grow in place.
                Return Me.jednotkyUcetniField
            End Get
            Set
                ' For example, assigning an array of three rows produces three Radek elements.
                ' After deserialization the property holds an array sized to the number of Radek
                ' elements read.
                Me.jednotkyUcetniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class InformaceType
        
        ''' <summary>
        ''' Pairs a DatumCasType timestamp with an InformaceTextType text. The two are independent
        ''' child elements, and neither is checked against the other.
        ''' </summary>
        Private timestampField As DatumCasType
        
        Private informaceTextField As InformaceTextType
        
        '''<remarks/>
        Public Property Timestamp() As DatumCasType
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InformaceText() As InformaceTextType
            Get
                Return Me.informaceTextField
            End Get
            Set
                Me.informaceTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
    Public Class PAPDetailPartnerType6
        
        ''' <summary>
        ''' Seven classes here share the XML type name PAPDetailPartnerType, each bound to a
        ''' different namespace. The numeric suffix only separates their CLR names. Since the
        ''' classes are unrelated by inheritance, one cannot be passed where another is expected.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType1)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                ' A single choice decided by the runtime type of the stored object:
                ' IdentifikacniCisloType1 is written as PartnerIC, and PartnerNerezidentVycetType
                ' as PartnerZeme. The serializer accepts this mapping only if both types are
                ' assignable to TextType. Nothing writes neither element.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
    Public Class PAPDetailPartnerType5
        
        ''' <summary>
        ''' Same shape as PAPDetailPartnerType6, but bound to another namespace and with PartnerIC
        ''' mapped only to IdentifikacniCisloType8. An identification number built for another
        ''' variant uses a different class and does not match this mapping.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType8)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")>  _
    Public Class PAPDetailPartnerType4
        
        ''' <summary>
        ''' Unlike the other variants, the alternative to PartnerIC here is PartnerNazev of type
        ''' _NazevType, not PartnerZeme, so this variant has no element for
        ''' PartnerNerezidentVycetType.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType5)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerNazev", GetType(_NazevType))>  _
        Public Property Item() As TextType
            Get
                ' PartnerIC is mapped to IdentifikacniCisloType5 here; the runtime type of the
                ' assigned object decides which of the two element names is written.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")>  _
    Public Class PAPDetailPartnerType3
        
        ''' <summary>
        ''' PartnerIC is mapped only to IdentifikacniCisloType7 in this variant, and PartnerZeme to
        ''' PartnerNerezidentVycetType as in most of the others.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType7)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")>  _
    Public Class PAPDetailPartnerType2
        
        ''' <summary>
        ''' PartnerIC is mapped only to IdentifikacniCisloType12 here. The rest matches the other
        ''' PartnerZeme variants.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType12)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PAPDetailPartnerType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")>  _
    Public Class PAPDetailPartnerType1
        
        ''' <summary>
        ''' PartnerIC is mapped only to IdentifikacniCisloType11 here. The rest matches the other
        ''' PartnerZeme variants.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType11)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")>  _
    Public Class PAPDetailPartnerType
        
        ''' <summary>
        ''' This is the only variant with a PartnerTyp element besides the PartnerIC or PartnerZeme
        ''' choice. The two are independent, and nothing checks that PartnerTyp agrees with which
        ''' choice was made.
        ''' </summary>
        Private partnerTypField As PAPDetailPartnerTypType
        
        ''' <summary>
        ''' Choice between PartnerIC, mapped to IdentifikacniCisloType2, and PartnerZeme, decided by
        ''' the runtime type of the object assigned to Item.
        ''' </summary>
        Private itemField As TextType
        
        '''<remarks/>
        Public Property PartnerTyp() As PAPDetailPartnerTypType
            Get
                Return Me.partnerTypField
            End Get
            Set
                Me.partnerTypField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PartnerIC", GetType(IdentifikacniCisloType2)),  _
         System.Xml.Serialization.XmlElementAttribute("PartnerZeme", GetType(PartnerNerezidentVycetType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")>  _
    Public Class VykazRadekType
        
        ''' <summary>
        ''' A row of four PocetType counts, each written as a child element named after its
        ''' property. None of them is computed from the others, so every count must be set by the
        ''' caller.
        ''' </summary>
        Private pocetZamestnancuRozpocetSchvalenyField As PocetType
        
        Private pocetZamestnancuRozpocetPoZmenachField As PocetType
        
        Private pocetZamestnancuRozpocetPoZmenachPrumerRocniField As PocetType
        
        ''' <summary>
        ''' All four properties share PocetType, so the compiler cannot catch a count assigned to
        ''' the wrong property.
        ''' </summary>
        Private pocetZamestnancuSkutecnostPrumerField As PocetType
        
        '''<remarks/>
        Public Property PocetZamestnancuRozpocetSchvaleny() As PocetType
            Get
                Return Me.pocetZamestnancuRozpocetSchvalenyField
            End Get
            Set
                Me.pocetZamestnancuRozpocetSchvalenyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZamestnancuRozpocetPoZmenach() As PocetType
            Get
                Return Me.pocetZamestnancuRozpocetPoZmenachField
            End Get
            Set
                Me.pocetZamestnancuRozpocetPoZmenachField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZamestnancuRozpocetPoZmenachPrumerRocni() As PocetType
            Get
                Return Me.pocetZamestnancuRozpocetPoZmenachPrumerRocniField
            End Get
            Set
                Me.pocetZamestnancuRozpocetPoZmenachPrumerRocniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PocetZamestnancuSkutecnostPrumer() As PocetType
            Get
                Return Me.pocetZamestnancuSkutecnostPrumerField
            End Get
            Set
                Me.pocetZamestnancuSkutecnostPrumerField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="kapitalVlastniType", [Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Public Class kapitalVlastniType1
        
        ''' <summary>
        ''' Bound to the XML type name kapitalVlastniType; the suffix 1 affects only the CLR name.
        ''' KapitalVlastniSoucet is a separately stored element, and nothing here computes it from
        ''' the other six properties, so it keeps whatever the caller assigns.
        ''' </summary>
        Private kapitalVlastniSoucetField As KapitalVlastniSoucetType
        
        ''' <summary>
        ''' The component types have lowercase names, but element names come from the properties, so
        ''' this one is written as JmeniZakladni.
        ''' </summary>
        Private jmeniZakladniField As jmeniZakladniType1
        
        Private rozdilyOcenovaciField As rozdilyOcenovaciType1
        
        Private fondyKapitaloveOstatniField As fondyKapitaloveOstatniType
        
        Private fondyZiskOstatniField As fondyZiskOstatniType
        
        Private fondyPojisteniZdravotniVerejneField As fondyPojisteniZdravotniVerejneType
        
        Private vysledekHospodareniField As VysledekHospodareniType1
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property KapitalVlastniSoucet() As KapitalVlastniSoucetType
            Get
                ' This element and VysledekHospodareni take a different namespace from their
                ' XmlElement attributes, while the other five use the type's own namespace. Moving
                ' a property without its attribute changes its qualified name and stops existing
                ' messages from being read into it.
                Return Me.kapitalVlastniSoucetField
            End Get
            Set
                Me.kapitalVlastniSoucetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JmeniZakladni() As jmeniZakladniType1
            Get
                Return Me.jmeniZakladniField
            End Get
            Set
                Me.jmeniZakladniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozdilyOcenovaci() As rozdilyOcenovaciType1
            Get
                Return Me.rozdilyOcenovaciField
            End Get
            Set
                Me.rozdilyOcenovaciField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FondyKapitaloveOstatni() As fondyKapitaloveOstatniType
            Get
                Return Me.fondyKapitaloveOstatniField
            End Get
            Set
                Me.fondyKapitaloveOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FondyZiskOstatni() As fondyZiskOstatniType
            Get
                Return Me.fondyZiskOstatniField
            End Get
            Set
                Me.fondyZiskOstatniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FondyPojisteniZdravotniVerejne() As fondyPojisteniZdravotniVerejneType
            Get
                Return Me.fondyPojisteniZdravotniVerejneField
            End Get
            Set
                Me.fondyPojisteniZdravotniVerejneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VysledekHospodareni() As VysledekHospodareniType1
            Get
                ' Like KapitalVlastniSoucet, this element's namespace comes from its XmlElement
                ' attribute, not from the class.
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")>  _
    Public Class castType
        
        ''' <summary>
        ''' Groups six sections as child elements, each of its own type. Values are only stored, and
        ''' no property is derived from or checked against another.
        ''' </summary>
        Private prostredkyPenezniFondyField As prostredkyPenezniFondyType
        
        Private prostredkyPenezniStavPocatekField As prostredkyPenezniStavPocatekType
        
        Private prijmyField As prijmyType
        
        Private vydajeField As vydajeType
        
        Private prostredkyPenezniZmenaStavuField As prostredkyPenezniZmenaStavuType
        
        Private prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField As prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType
        
        '''<remarks/>
        Public Property ProstredkyPenezniFondy() As prostredkyPenezniFondyType
            Get
                Return Me.prostredkyPenezniFondyField
            End Get
            Set
                Me.prostredkyPenezniFondyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyPenezniStavPocatek() As prostredkyPenezniStavPocatekType
            Get
                Return Me.prostredkyPenezniStavPocatekField
            End Get
            Set
                Me.prostredkyPenezniStavPocatekField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Prijmy() As prijmyType
            Get
                Return Me.prijmyField
            End Get
            Set
                Me.prijmyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Vydaje() As vydajeType
            Get
                Return Me.vydajeField
            End Get
            Set
                Me.vydajeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyPenezniZmenaStavu() As prostredkyPenezniZmenaStavuType
            Get
                Return Me.prostredkyPenezniZmenaStavuField
            End Get
            Set
                Me.prostredkyPenezniZmenaStavuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy() As prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType
            Get
                ' The longest element name in this class is the property name unchanged, so
                ' renaming the property renames the element in every message written afterwards.
                Return Me.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField
            End Get
            Set
                Me.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class _polozkaA5Type
        
        ''' <summary>
        ''' Property names start with a lowercase letter and carry no XmlElement name, so the
        ''' elements are named exactly like this, for example zavazkySplatnePojistneSocialni. XML
        ''' names are case-sensitive, so changing a property to PascalCase would change the element
        ''' name and stop matching existing documents.
        ''' </summary>
        Private zavazkySplatnePojistneSocialniField As FinancniCastkaType
        
        ''' <summary>
        ''' All three amounts share FinancniCastkaType, and each one left as Nothing is omitted from
        ''' the output.
        ''' </summary>
        Private zavazkySplatnePojisteniZdravotniVerejneField As FinancniCastkaType
        
        ''' <summary>
        ''' With no TypeName given, the XML type name is taken from the class name as written,
        ''' including its leading underscore.
        ''' </summary>
        Private nedoplatkyDanoveEvidovaneField As FinancniCastkaType
        
        '''<remarks/>
        Public Property zavazkySplatnePojistneSocialni() As FinancniCastkaType
            Get
                Return Me.zavazkySplatnePojistneSocialniField
            End Get
            Set
                Me.zavazkySplatnePojistneSocialniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property zavazkySplatnePojisteniZdravotniVerejne() As FinancniCastkaType
            Get
                Return Me.zavazkySplatnePojisteniZdravotniVerejneField
            End Get
            Set
                Me.zavazkySplatnePojisteniZdravotniVerejneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property nedoplatkyDanoveEvidovane() As FinancniCastkaType
            Get
                Return Me.nedoplatkyDanoveEvidovaneField
            End Get
            Set
                Me.nedoplatkyDanoveEvidovaneField = value
            End Set
        End Property
    End Class
End Namespace
