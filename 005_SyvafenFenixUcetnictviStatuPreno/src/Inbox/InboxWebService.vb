' Declares plain data classes that XmlSerializer maps to and from XML schema types, each bound by
' XmlTypeAttribute to one URN namespace so that classes with the same XML name in different
' schemas stay apart. Apart from two constructors that preset defaults, each property only reads
' or writes its private backing field, and the serializer drives all reading and writing through
' those properties. Two small hierarchies carry their content as element text: BinarniDataType
' holds base64 bytes and NumerickaHodnotaType holds a decimal, and XmlIncludeAttribute registers
' the subclasses so an xsi:type value can select one. The remaining classes are rows and
' containers whose properties become child elements holding the amount, percentage, identifier and
' date types, and JednotkyUcetniPrehledType gathers rows into a wrapped list. Option Strict Off
' permits implicit narrowing conversions and late binding anywhere in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Inbox

    ''' <summary>
    ''' A BinarniDataType with one extra attribute, popis; it inherits the base64 text content and
    ''' the other attributes, and because the base class lists it in XmlIncludeAttribute, a document
    ''' can supply it wherever BinarniDataType is declared by naming it in xsi:type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Public Class PrilohaType
        Inherits BinarniDataType

        ''' <summary>
        ''' Stays Nothing unless set or read from XML, and a Nothing value makes the serializer
        ''' leave the popis attribute out entirely.
        ''' </summary>
        Private popisField As String

        ''' <summary>
        ''' Form Qualified makes the serializer write this attribute with the Cus namespace prefix,
        ''' and on reading it matches only a prefixed attribute; the inherited attributes keep the
        ''' default unqualified form, so an unprefixed popis in incoming XML is not bound here and
        ''' ends up in the inherited AnyAttr instead.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>
        Public Property popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Base of the binary payload types: the bytes travel as base64 element text, and dataFormat,
    ''' souborJmeno, encoding, characterSet, kodMIME and objektID travel as attributes on the same
    ''' element. The XmlInclude list must name every subclass that may stand in for this type, since
    ''' the serializer rejects an instance or an xsi:type of an unlisted subclass. Serializable also
    ''' allows runtime serialization of instances, and DebuggerStepThrough makes the debugger step
    ''' over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GrafikaType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ZvukType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ObrazType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PrilohaType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptedMessageType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BinarniDataType1))>
    Public Class BinarniDataType

        Private dataFormatField As String

        Private souborJmenoField As String

        Private encodingField As String

        Private characterSetField As String

        Private kodMIMEField As String

        Private objektIDField As String

        ''' <summary>
        ''' Collects every attribute on the element that matches no declared property, so unknown or
        ''' extension attributes survive a read followed by a write.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Payload bytes; XmlText with base64Binary makes the serializer write them as the
        ''' element's text, so the three bytes 1, 2, 3 become the text AQID.
        ''' </summary>
        Private valueField() As Byte

        ''' <summary>
        ''' DataType token maps this string to xs:token rather than xs:string; objektID uses the
        ''' same mapping.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property dataFormat() As String
            Get
                Return Me.dataFormatField
            End Get
            Set
                Me.dataFormatField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property souborJmeno() As String
            Get
                Return Me.souborJmenoField
            End Get
            Set
                Me.souborJmenoField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept only as text: nothing in these classes uses encoding, characterSet or kodMIME to
        ''' interpret Value, so a caller that replaces Value must keep these attributes consistent
        ''' with it.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property encoding() As String
            Get
                Return Me.encodingField
            End Get
            Set
                Me.encodingField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property characterSet() As String
            Get
                Return Me.characterSetField
            End Get
            Set
                Me.characterSetField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property kodMIME() As String
            Get
                Return Me.kodMIMEField
            End Get
            Set
                Me.kodMIMEField = value
            End Set
        End Property

        ''' <summary>
        ''' NumerickaHodnotaType declares its own identical objektID, because the two hierarchies
        ''' share no base class here.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands back the stored array itself, so changes made through the returned
        ''' reference change this object.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property

        ''' <summary>
        ''' The element's text carries only these bytes; like AnyAttr, the getter returns the stored
        ''' array, not a copy.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property

        ''' <summary>
        ''' Presets both arrays to empty instead of Nothing, so code reading a new object can take
        ''' Value.Length or loop over AnyAttr without a null check; an empty Value is written as an
        ''' element with no text.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' An upper bound of -1 gives an array of length 0.
            Me.Value = New Byte(-1) {}
            Me.AnyAttr = New System.Xml.XmlAttribute(-1) {}
        End Sub
    End Class

    ''' <summary>
    ''' Binary payload in the Messaging namespace that adds only a keyId attribute; the encrypted
    ''' content is the inherited base64 Value, which these classes carry as-is without decrypting or
    ''' checking it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class EncryptedMessageType
        Inherits BinarniDataType

        ''' <summary>
        ''' Plain unqualified attribute; Nothing leaves keyId out of the written XML.
        ''' </summary>
        Private keyIdField As String

        <System.Xml.Serialization.XmlAttributeAttribute()>
        Public Property keyId() As String
            Get
                Return Me.keyIdField
            End Get
            Set
                Me.keyIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members. TypeName gives it the XML name BinarniDataType inside the Messaging
    ''' namespace, so the serializer can map that schema type next to the CoreComponentTypes type of
    ''' the same XML name, while the .NET name carries the 1 suffix because two classes here cannot
    ''' share a name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="BinarniDataType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class BinarniDataType1
        Inherits BinarniDataType
    End Class

    ''' <summary>
    ''' Row in the PKP Cast6 namespace with a PolozkaCislo and the amounts ObdobiBezne and
    ''' ObdobiMinule. None of the properties has an XML attribute, so each becomes a child element
    ''' named after the property, written in declaration order, and a Nothing value leaves its
    ''' element out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")>
    Public Class Cast6RadekType

        ''' <summary>
        ''' Typed PolozkaPKPCast6Type, unlike the PolozkaPKPType of the other row classes, so one
        ''' PolozkaCislo value cannot be shared between this class and those rows.
        ''' </summary>
        Private polozkaCisloField As PolozkaPKPCast6Type

        ''' <summary>
        ''' Both period amounts use the same FinancniCastkaType, so the compiler cannot catch the
        ''' two being swapped; only the property and element names tell them apart.
        ''' </summary>
        Private obdobiBezneField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property PolozkaCislo() As PolozkaPKPCast6Type
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Row in the PKP Cast5 namespace combining KodVykazu, PolozkaCislo, Partner, an amount and a
    ''' TextType; the serializer emits the five elements in this declaration order, which matters
    ''' when the receiving schema defines a sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")>
    Public Class Cast5RadekType

        ''' <summary>
        ''' KodVykazu followed by PolozkaCislo opens the Cast1, Cast3, Cast4 and Cast5 rows alike;
        ''' the Cast2 row has neither, and the Cast6 row has only PolozkaCislo.
        ''' </summary>
        Private kodVykazuField As KodVykazuPKPType

        Private polozkaCisloField As PolozkaPKPType

        Private partnerField As PartnerIdentifikaceType

        Private castkaVysvetlovanaField As FinancniCastkaType

        Private vysvetleniField As TextType

        Public Property KodVykazu() As KodVykazuPKPType
            Get
                Return Me.kodVykazuField
            End Get
            Set
                Me.kodVykazuField = value
            End Set
        End Property

        Public Property PolozkaCislo() As PolozkaPKPType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property Partner() As PartnerIdentifikaceType
            Get
                Return Me.partnerField
            End Get
            Set
                Me.partnerField = value
            End Set
        End Property

        Public Property CastkaVysvetlovana() As FinancniCastkaType
            Get
                Return Me.castkaVysvetlovanaField
            End Get
            Set
                Me.castkaVysvetlovanaField = value
            End Set
        End Property

        Public Property Vysvetleni() As TextType
            Get
                Return Me.vysvetleniField
            End Get
            Set
                Me.vysvetleniField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same two-amount shape as Cast6RadekType, but with a KodVykazu in front and a PolozkaPKPType
    ''' item; the row classes share no base class, so code handling several of them must treat each
    ''' separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")>
    Public Class Cast4RadekType

        Private kodVykazuField As KodVykazuPKPType

        Private polozkaCisloField As PolozkaPKPType

        Private obdobiBezneField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property KodVykazu() As KodVykazuPKPType
            Get
                Return Me.kodVykazuField
            End Get
            Set
                Me.kodVykazuField = value
            End Set
        End Property

        Public Property PolozkaCislo() As PolozkaPKPType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Row in the PKP Cast3 namespace that, like Cast5RadekType, identifies a Partner and then
    ''' carries three amounts; only properties that are not Nothing produce elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")>
    Public Class Cast3RadekType

        Private kodVykazuField As KodVykazuPKPType

        Private polozkaCisloField As PolozkaPKPType

        Private partnerField As PartnerIdentifikaceType

        Private castkaBruttoField As FinancniCastkaType

        Private polozkyOpravneObdobiBezneField As FinancniCastkaType

        ''' <summary>
        ''' The second of these amounts ends in Predchazejici rather than the ObdobiMinule used by
        ''' other rows; element names follow property names, so code copying values between row
        ''' types must map this one by hand.
        ''' </summary>
        Private polozkyOpravneObdobiPredchazejiciField As FinancniCastkaType

        Public Property KodVykazu() As KodVykazuPKPType
            Get
                Return Me.kodVykazuField
            End Get
            Set
                Me.kodVykazuField = value
            End Set
        End Property

        Public Property PolozkaCislo() As PolozkaPKPType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property Partner() As PartnerIdentifikaceType
            Get
                Return Me.partnerField
            End Get
            Set
                Me.partnerField = value
            End Set
        End Property

        Public Property CastkaBrutto() As FinancniCastkaType
            Get
                Return Me.castkaBruttoField
            End Get
            Set
                Me.castkaBruttoField = value
            End Set
        End Property

        Public Property PolozkyOpravneObdobiBezne() As FinancniCastkaType
            Get
                Return Me.polozkyOpravneObdobiBezneField
            End Get
            Set
                Me.polozkyOpravneObdobiBezneField = value
            End Set
        End Property

        Public Property PolozkyOpravneObdobiPredchazejici() As FinancniCastkaType
            Get
                Return Me.polozkyOpravneObdobiPredchazejiciField
            End Get
            Set
                Me.polozkyOpravneObdobiPredchazejiciField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The widest row here: Partner, three PodilProcentoType values, eight FinancniCastkaType
    ''' amounts, a DatumXMLType date and a VlivKodType code, all written as child elements in
    ''' declaration order and omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")>
    Public Class Cast2RadekType

        Private partnerField As PartnerIdentifikaceType

        Private kapitalZakladniPodilField As PodilProcentoType

        Private kapitalZakladniPodilPoZmeneField As PodilProcentoType

        Private kapitalVlastniField As FinancniCastkaType

        Private kapitalZakladniField As FinancniCastkaType

        Private fondyKapitaloveField As FinancniCastkaType

        Private fondyOstatniField As FinancniCastkaType

        Private vysledekHospodareniLetaMinulaField As FinancniCastkaType

        Private vysledekHospodareniObdobiBezneField As FinancniCastkaType

        Private podilCenaPorizovaciField As FinancniCastkaType

        Private podilCenaProdejniField As FinancniCastkaType

        Private ucastMajetkovaZmenaDatumField As DatumXMLType

        Private vlivProcentniField As PodilProcentoType

        ''' <summary>
        ''' Declared with the .NET class VlivKodType, whereas JednotkyUcetniPrehledRadekType uses
        ''' VlivKodType1, which maps the XML name VlivKodType in the SeznamUJDKCS namespace; the two
        ''' properties therefore take different classes.
        ''' </summary>
        Private vlivKodField As VlivKodType

        Public Property Partner() As PartnerIdentifikaceType
            Get
                Return Me.partnerField
            End Get
            Set
                Me.partnerField = value
            End Set
        End Property

        Public Property KapitalZakladniPodil() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilField
            End Get
            Set
                Me.kapitalZakladniPodilField = value
            End Set
        End Property

        Public Property KapitalZakladniPodilPoZmene() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilPoZmeneField
            End Get
            Set
                Me.kapitalZakladniPodilPoZmeneField = value
            End Set
        End Property

        Public Property KapitalVlastni() As FinancniCastkaType
            Get
                Return Me.kapitalVlastniField
            End Get
            Set
                Me.kapitalVlastniField = value
            End Set
        End Property

        Public Property KapitalZakladni() As FinancniCastkaType
            Get
                Return Me.kapitalZakladniField
            End Get
            Set
                Me.kapitalZakladniField = value
            End Set
        End Property

        Public Property FondyKapitalove() As FinancniCastkaType
            Get
                Return Me.fondyKapitaloveField
            End Get
            Set
                Me.fondyKapitaloveField = value
            End Set
        End Property

        Public Property FondyOstatni() As FinancniCastkaType
            Get
                Return Me.fondyOstatniField
            End Get
            Set
                Me.fondyOstatniField = value
            End Set
        End Property

        Public Property VysledekHospodareniLetaMinula() As FinancniCastkaType
            Get
                Return Me.vysledekHospodareniLetaMinulaField
            End Get
            Set
                Me.vysledekHospodareniLetaMinulaField = value
            End Set
        End Property

        Public Property VysledekHospodareniObdobiBezne() As FinancniCastkaType
            Get
                Return Me.vysledekHospodareniObdobiBezneField
            End Get
            Set
                Me.vysledekHospodareniObdobiBezneField = value
            End Set
        End Property

        Public Property PodilCenaPorizovaci() As FinancniCastkaType
            Get
                Return Me.podilCenaPorizovaciField
            End Get
            Set
                Me.podilCenaPorizovaciField = value
            End Set
        End Property

        Public Property PodilCenaProdejni() As FinancniCastkaType
            Get
                Return Me.podilCenaProdejniField
            End Get
            Set
                Me.podilCenaProdejniField = value
            End Set
        End Property

        Public Property UcastMajetkovaZmenaDatum() As DatumXMLType
            Get
                Return Me.ucastMajetkovaZmenaDatumField
            End Get
            Set
                Me.ucastMajetkovaZmenaDatumField = value
            End Set
        End Property

        Public Property VlivProcentni() As PodilProcentoType
            Get
                Return Me.vlivProcentniField
            End Get
            Set
                Me.vlivProcentniField = value
            End Set
        End Property

        Public Property VlivKod() As VlivKodType
            Get
                Return Me.vlivKodField
            End Get
            Set
                Me.vlivKodField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members to NumerickaHodnotaType; it gives the decimal-text value its own XML type
    ''' name in CoreComponentTypes, and its XmlInclude registers PodilProcentoType so that type is
    ''' accepted wherever ProcentoType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PodilProcentoType)),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class ProcentoType
        Inherits NumerickaHodnotaType
    End Class

    ''' <summary>
    ''' Base of the numeric value types: the number is the element text, and objektID plus any
    ''' unknown attributes sit on the same element. Both subclasses are listed in XmlInclude, so an
    ''' instance of either can be written where this base type is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProcentoType)),
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PodilProcentoType)),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class NumerickaHodnotaType

        Private objektIDField As String

        ''' <summary>
        ''' No constructor presets this array, unlike in BinarniDataType, so it stays Nothing on a
        ''' new object until it is set or filled during deserialization.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute

        ''' <summary>
        ''' Decimal is a value type, so an object whose Value was never set is written as 0 rather
        ''' than with no text; it keeps base-10 digits exactly, so 0.1 + 0.2 gives exactly 0.3 here,
        ''' which Double would not.
        ''' </summary>
        Private valueField As Decimal

        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAnyAttributeAttribute()>
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property

        ''' <summary>
        ''' Without a DataType the serializer writes and reads the decimal in a culture-independent
        ''' form, so 1234.5 is written as 1234.5 whatever the thread culture; text that does not
        ''' parse as a decimal makes deserialization throw.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Row in the PKP Cast1 namespace with KodVykazu, PolozkaCislo, three ObdobiBezne amounts and
    ''' ObdobiMinule. The three ObdobiBezne properties are independent fields; nothing here derives
    ''' one from the others, so the caller must set each one it wants written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")>
    Public Class Cast1RadekType

        Private kodVykazuField As KodVykazuPKPType

        Private polozkaCisloField As PolozkaPKPType

        Private obdobiBezneBruttoField As FinancniCastkaType

        Private obdobiBezneKorekceField As FinancniCastkaType

        Private obdobiBezneNettoField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property KodVykazu() As KodVykazuPKPType
            Get
                Return Me.kodVykazuField
            End Get
            Set
                Me.kodVykazuField = value
            End Set
        End Property

        Public Property PolozkaCislo() As PolozkaPKPType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property ObdobiBezneBrutto() As FinancniCastkaType
            Get
                Return Me.obdobiBezneBruttoField
            End Get
            Set
                Me.obdobiBezneBruttoField = value
            End Set
        End Property

        Public Property ObdobiBezneKorekce() As FinancniCastkaType
            Get
                Return Me.obdobiBezneKorekceField
            End Get
            Set
                Me.obdobiBezneKorekceField = value
            End Set
        End Property

        Public Property ObdobiBezneNetto() As FinancniCastkaType
            Get
                Return Me.obdobiBezneNettoField
            End Get
            Set
                Me.obdobiBezneNettoField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs ClenIC, a SubjektICOType, with ClenPodil, a PodilProcentoType, in the SeznamUJDKCS
    ''' namespace; each becomes a child element and is omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class DobrovolnySvazekObciClenType

        Private clenICField As SubjektICOType

        Private clenPodilField As PodilProcentoType

        Public Property ClenIC() As SubjektICOType
            Get
                Return Me.clenICField
            End Get
            Set
                Me.clenICField = value
            End Set
        End Property

        Public Property ClenPodil() As PodilProcentoType
            Get
                Return Me.clenPodilField
            End Get
            Set
                Me.clenPodilField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds two PartnerIdentifikaceType values and two percentages; because both identifiers share
    ''' one type, only the element names PartnerIdentifikace and SpoluvlastnikIdentifikace tell them
    ''' apart in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class SpoluvlastnikType

        Private partnerIdentifikaceField As PartnerIdentifikaceType

        Private spoluvlastnikIdentifikaceField As PartnerIdentifikaceType

        Private vlivProcentniField As PodilProcentoType

        Private kapitalZakladniPodilField As PodilProcentoType

        Public Property PartnerIdentifikace() As PartnerIdentifikaceType
            Get
                Return Me.partnerIdentifikaceField
            End Get
            Set
                Me.partnerIdentifikaceField = value
            End Set
        End Property

        Public Property SpoluvlastnikIdentifikace() As PartnerIdentifikaceType
            Get
                Return Me.spoluvlastnikIdentifikaceField
            End Get
            Set
                Me.spoluvlastnikIdentifikaceField = value
            End Set
        End Property

        Public Property VlivProcentni() As PodilProcentoType
            Get
                Return Me.vlivProcentniField
            End Get
            Set
                Me.vlivProcentniField = value
            End Set
        End Property

        Public Property KapitalZakladniPodil() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilField
            End Get
            Set
                Me.kapitalZakladniPodilField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One Radek item of the JednotkyUcetni list: a partner identifier, percentages with Neprimy
    ''' counterparts, a VlivKodType1 code, four amounts, an IndikatorXmlType value and two more
    ''' amounts. It has no constructor, so every property starts as Nothing and produces no element
    ''' until set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class JednotkyUcetniPrehledRadekType

        Private partnerIdentifikaceField As PartnerIdentifikaceType

        Private vlivProcentniField As PodilProcentoType

        Private vlivProcentniNeprimyField As PodilProcentoType

        Private vlivKodField As VlivKodType1

        Private aktivaNettoField As FinancniCastkaType

        Private zdrojeCiziField As FinancniCastkaType

        Private nakladyCelkoveField As FinancniCastkaType

        Private vynosyCelkoveField As FinancniCastkaType

        Private zaverkaUcetniKonsolidovanaField As IndikatorXmlType

        Private kapitalZakladniPodilField As PodilProcentoType

        Private kapitalZakladniPodilNeprimyField As PodilProcentoType

        ''' <summary>
        ''' Same names and type as the two amounts on JednotkyUcetniPrehledType; nothing here copies
        ''' values between the list and its rows, so each row holds its own values, Nothing unless
        ''' set.
        ''' </summary>
        Private pohledavkyVyznamnostHladinaField As FinancniCastkaType

        Private zavazkyVyznamnostHladinaField As FinancniCastkaType

        Public Property PartnerIdentifikace() As PartnerIdentifikaceType
            Get
                Return Me.partnerIdentifikaceField
            End Get
            Set
                Me.partnerIdentifikaceField = value
            End Set
        End Property

        Public Property VlivProcentni() As PodilProcentoType
            Get
                Return Me.vlivProcentniField
            End Get
            Set
                Me.vlivProcentniField = value
            End Set
        End Property

        Public Property VlivProcentniNeprimy() As PodilProcentoType
            Get
                Return Me.vlivProcentniNeprimyField
            End Get
            Set
                Me.vlivProcentniNeprimyField = value
            End Set
        End Property

        Public Property VlivKod() As VlivKodType1
            Get
                Return Me.vlivKodField
            End Get
            Set
                Me.vlivKodField = value
            End Set
        End Property

        Public Property AktivaNetto() As FinancniCastkaType
            Get
                Return Me.aktivaNettoField
            End Get
            Set
                Me.aktivaNettoField = value
            End Set
        End Property

        Public Property ZdrojeCizi() As FinancniCastkaType
            Get
                Return Me.zdrojeCiziField
            End Get
            Set
                Me.zdrojeCiziField = value
            End Set
        End Property

        Public Property NakladyCelkove() As FinancniCastkaType
            Get
                Return Me.nakladyCelkoveField
            End Get
            Set
                Me.nakladyCelkoveField = value
            End Set
        End Property

        Public Property VynosyCelkove() As FinancniCastkaType
            Get
                Return Me.vynosyCelkoveField
            End Get
            Set
                Me.vynosyCelkoveField = value
            End Set
        End Property

        Public Property ZaverkaUcetniKonsolidovana() As IndikatorXmlType
            Get
                Return Me.zaverkaUcetniKonsolidovanaField
            End Get
            Set
                Me.zaverkaUcetniKonsolidovanaField = value
            End Set
        End Property

        Public Property KapitalZakladniPodil() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilField
            End Get
            Set
                Me.kapitalZakladniPodilField = value
            End Set
        End Property

        Public Property KapitalZakladniPodilNeprimy() As PodilProcentoType
            Get
                Return Me.kapitalZakladniPodilNeprimyField
            End Get
            Set
                Me.kapitalZakladniPodilNeprimyField = value
            End Set
        End Property

        Public Property PohledavkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.pohledavkyVyznamnostHladinaField
            End Get
            Set
                Me.pohledavkyVyznamnostHladinaField = value
            End Set
        End Property

        Public Property ZavazkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.zavazkyVyznamnostHladinaField
            End Get
            Set
                Me.zavazkyVyznamnostHladinaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Inherits everything from IdentifikatorType and adds nothing; TypeName gives it the XML name
    ''' VlivKodType in SeznamUJDKCS, while the 1 suffix keeps it distinct from the .NET class
    ''' VlivKodType that Cast2RadekType uses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="VlivKodType", [Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class VlivKodType1
        Inherits IdentifikatorType
    End Class

    ''' <summary>
    ''' Container for the rows: two list-level amounts followed by the wrapped JednotkyUcetni list,
    ''' written in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")>
    Public Class JednotkyUcetniPrehledType

        Private pohledavkyVyznamnostHladinaField As FinancniCastkaType

        Private zavazkyVyznamnostHladinaField As FinancniCastkaType

        Private jednotkyUcetniField() As JednotkyUcetniPrehledRadekType

        Public Property PohledavkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.pohledavkyVyznamnostHladinaField
            End Get
            Set
                Me.pohledavkyVyznamnostHladinaField = value
            End Set
        End Property

        Public Property ZavazkyVyznamnostHladina() As FinancniCastkaType
            Get
                Return Me.zavazkyVyznamnostHladinaField
            End Get
            Set
                Me.zavazkyVyznamnostHladinaField = value
            End Set
        End Property

        ''' <summary>
        ''' The serializer writes a JednotkyUcetni wrapper element holding one Radek element per
        ''' array entry; IsNullable False means a Nothing entry is skipped rather than written as
        ''' xsi:nil, so an array of three with one Nothing gives two Radek elements. Arrays have
        ''' fixed size, so adding a row means assigning a new, longer array.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=False)>
        Public Property JednotkyUcetni() As JednotkyUcetniPrehledRadekType()
            Get
                Return Me.jednotkyUcetniField
            End Get
            Set
                Me.jednotkyUcetniField = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with an empty row array and two new FinancniCastkaType objects, so a fresh object
        ''' writes both amount elements and an empty JednotkyUcetni wrapper even if the caller sets
        ''' nothing; setting a property to Nothing leaves its element out.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.jednotkyUcetniField = New JednotkyUcetniPrehledRadekType(-1) {}
            Me.pohledavkyVyznamnostHladinaField = New FinancniCastkaType()
            Me.zavazkyVyznamnostHladinaField = New FinancniCastkaType()
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a DatumCasType Timestamp with an InformaceTextType in the Cus namespace; as with the
    ''' row classes, each becomes a child element named after its property and is omitted when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>
    Public Class InformaceType

        Private timestampField As DatumCasType

        Private informaceTextField As InformaceTextType

        Public Property Timestamp() As DatumCasType
            Get
                Return Me.timestampField
            End Get
            Set
                Me.timestampField = value
            End Set
        End Property

        Public Property InformaceText() As InformaceTextType
            Get
                Return Me.informaceTextField
            End Get
            Set
                Me.informaceTextField = value
            End Set
        End Property
    End Class

End Namespace
