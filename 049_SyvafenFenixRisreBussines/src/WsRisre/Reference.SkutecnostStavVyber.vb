' Describes, for XmlSerializer, the XML shape of two top-level messages:
' SkutecnostStavPozadavekType carries an external id, two dates, a MistoFinancni value and one
' Object-typed choice between a detailed and a summed set of Vyber objects, and
' SkutecnostStavOdpovedType carries SkutecnostStavType records plus a ZpracovaniHlaseniType
' report. Each class is passive storage: one private field per XML item and a property that
' returns or replaces it with no checks, so any rule about required or consistent items comes from
' the service's schema and not from this code. Attributes on the properties decide element versus
' attribute versus text, element names, namespaces and which runtime type maps to which element in
' the choice properties. Option Strict Off applies to this file only and permits implicit
' narrowing and late binding here, while Option Explicit On still requires every variable to be
' declared.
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
    ''' Holds two independent repeated lists, Castka amounts and Pohyb entries, with no wrapper
    ''' element around either list; it is the single StavBezRezervace part of SkutecnostStavType.
    ''' The class attributes mark it serializable for formatters that copy private fields, make the
    ''' debugger step over its property bodies, keep designers from opening it as a component, and
    ''' put its XML type in the Risre v1 namespace URN; the other classes below carry the same set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavBezRezervaceType
        
        ''' <summary>
        ''' Stays Nothing until a caller or XmlSerializer assigns an array; the property returns
        ''' this same array reference, so editing its items after assignment changes what will be
        ''' serialized.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
        Private pohybField() As SkutecnostStavPohybType
        
        ''' <summary>
        ''' XmlElement on an array, with no XmlArray attribute, flattens the list: each item is
        ''' written as its own sibling Castka element directly inside this type's element, in array
        ''' order, and a Nothing or empty array writes no Castka element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened the same way as Castka. When both arrays are set, all Castka elements are
        ''' written before all Pohyb elements, following the order in which the properties are
        ''' declared.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                Return Me.pohybField
            End Get
            Set
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Extends CenaType with one extra XML attribute, hodnotaTyp, so one element carries a decimal
    ''' amount as text, the inherited attributes and this one. It is the item type of every Castka
    ''' list and of the single Castka in SkutecnostStavPohybType, and because CenaType lists it in
    ''' XmlInclude it can also appear, marked with xsi:type, where a CenaType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class HodnotaTypCastkaType
        Inherits CenaType
        
        Private hodnotaTypField As String
        
        ''' <summary>
        ''' DataType integer maps to the XML Schema integer type, which has no fixed size, so the
        ''' value is held as a String instead of a .NET number and the caller must parse it; a
        ''' Nothing value leaves the attribute out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="integer")>  _
        Public Property hodnotaTyp() As String
            Get
                Return Me.hodnotaTypField
            End Get
            Set
                Me.hodnotaTypField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base amount shape: a decimal written as the element's text, three token attributes, and any
    ''' extra attributes met while reading. Its XML type sits in the core-components namespace URN
    ''' rather than the Risre one. The three XmlInclude entries register CastkaType,
    ''' HodnotaTypCastkaType and RozpocetDruhCastkaType with the serializer; without them, a
    ''' subclass object stored where CenaType is declared would make serialization throw, and an
    ''' incoming xsi:type naming one of them could not be mapped to a class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CastkaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(HodnotaTypCastkaType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpocetDruhCastkaType))>  _
    Public Class CenaType
        
        Private menaKodField As String
        
        Private menaCiselnikIDField As String
        
        Private objektIDField As String
        
        ''' <summary>
        ''' Catch-all store for attributes the serializer cannot match to a declared member while
        ''' reading; it stays Nothing when every attribute was recognized.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Decimal is a value type, so an amount that was never set holds 0 rather than being
        ''' missing.
        ''' </summary>
        Private valueField As Decimal
        
        ''' <summary>
        ''' DataType token maps to xs:token but is still a plain String here; it is written as an
        ''' attribute and left out entirely while Nothing. menaCiselnikID and objektID below follow
        ''' the same rule.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property menaKod() As String
            Get
                Return Me.menaKodField
            End Get
            Set
                Me.menaKodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property menaCiselnikID() As String
            Get
                Return Me.menaCiselnikIDField
            End Get
            Set
                Me.menaCiselnikIDField = value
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
        
        ''' <summary>
        ''' XmlAnyAttribute sends unmatched attributes from the input into this array and writes
        ''' each entry back as an attribute on output, so attributes unknown to these classes
        ''' survive a read-then-write round trip. Entries must be System.Xml.XmlAttribute objects,
        ''' which are created through an XmlDocument.
        ''' </summary>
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
        ''' XmlText puts the amount in the element's own content rather than in a child element.
        ''' There is no companion Specified flag, so the text is always written and an unset amount
        ''' appears as 0. The number is formatted and parsed in XML's culture-invariant form, with a
        ''' dot as decimal separator, whatever the thread culture is.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute()>  _
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside a Set block VB names the incoming argument value, and since identifiers
                ' ignore case that implicit parameter hides the Value property here, so this line
                ' stores the argument rather than calling the property again.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members to CenaType; its only effect is a separate XML type name in the Risre Types
    ''' v1 namespace URN, which lets an amount be tagged with that type through xsi:type where a
    ''' CenaType is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class CastkaType
        Inherits CenaType
    End Class
    
    ''' <summary>
    ''' Adds one rozpocetDruh attribute to CenaType. No DataType is given, so that attribute is read
    ''' and written as a plain xs:string, unlike the token attributes of the base class; the type
    ''' reaches XML through CenaType's XmlInclude, as an xsi:type-marked value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetDruhCastkaType
        Inherits CenaType
        
        Private rozpocetDruhField As String
        
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property rozpocetDruh() As String
            Get
                Return Me.rozpocetDruhField
            End Get
            Set
                Me.rozpocetDruhField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of a Pohyb list: four single child elements, each named after its property. Here
    ''' Castka is one object rather than an array, so an entry gives at most one Castka element,
    ''' while the container classes hold arrays of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavPohybType
        
        Private dokladIdField As DokladIdType
        
        Private dokladDatumField As DatumType1
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private castkaField As HodnotaTypCastkaType
        
        ''' <summary>
        ''' Properties without an XML attribute become child elements named exactly like the
        ''' property, written in declaration order: DokladId, DokladDatum, RozpocetAktualizaceDatum,
        ''' then Castka; a member left Nothing is omitted on write.
        ''' </summary>
        Public Property DokladId() As DokladIdType
            Get
                Return Me.dokladIdField
            End Get
            Set
                Me.dokladIdField = value
            End Set
        End Property
        
        Public Property DokladDatum() As DatumType1
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property
        
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property
        
        Public Property Castka() As HodnotaTypCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same pair of flattened Castka and Pohyb lists as SkutecnostStavBezRezervaceType, preceded by
    ''' a single Cislo element; apart from Cislo the two classes have the same members, so code that
    ''' walks amounts can treat both lists alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavRezervacePolozkaType
        
        Private cisloField As RezervacePolozkaCisloType
        
        Private castkaField() As HodnotaTypCastkaType
        
        Private pohybField() As SkutecnostStavPohybType
        
        ''' <summary>
        ''' Declared first, so the Cislo element is written ahead of every Castka and Pohyb element
        ''' of this item.
        ''' </summary>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                Return Me.pohybField
            End Get
            Set
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups SkutecnostStavRezervacePolozkaType entries under one RezervaceCislo: the number is
    ''' written once, followed by every entry as a repeated Polozka element. SkutecnostStavType
    ''' holds an array of these groups.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavRezervaceType
        
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private polozkaField() As SkutecnostStavRezervacePolozkaType
        
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened like the other lists: no wrapper element, one Polozka per array entry, and
        ''' none for a Nothing or empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As SkutecnostStavRezervacePolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One record of SkutecnostStavOdpovedType: ten single elements from MistoFinancni through
    ''' ZnakUcelovy, then the amounts split into a repeated StavRezervace list and one
    ''' StavBezRezervace block. Amounts therefore sit three levels deep on the StavRezervace side
    ''' (StavRezervace, Polozka, Castka or Pohyb) and two levels deep on the other
    ''' (StavBezRezervace, Castka or Pohyb).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' An array so any number of StavRezervace elements can appear, while the field below is a
        ''' single object and yields at most one StavBezRezervace element.
        ''' </summary>
        Private stavRezervaceField() As SkutecnostStavRezervaceType
        
        Private stavBezRezervaceField As SkutecnostStavBezRezervaceType
        
        ''' <summary>
        ''' The element order in the XML follows the order of these property declarations, so moving
        ''' a property changes the output order.
        ''' </summary>
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
        
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property
        
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property
        
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened like the lists above; these StavRezervace elements come after ZnakUcelovy and
        ''' before StavBezRezervace.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StavRezervace")>  _
        Public Property StavRezervace() As SkutecnostStavRezervaceType()
            Get
                Return Me.stavRezervaceField
            End Get
            Set
                Me.stavRezervaceField = value
            End Set
        End Property
        
        Public Property StavBezRezervace() As SkutecnostStavBezRezervaceType
            Get
                Return Me.stavBezRezervaceField
            End Get
            Set
                Me.stavBezRezervaceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level result shape: StavDatum and SestavaDatumCas, then one SkutecnostStav element per
    ''' SkutecnostStavType record, then one ZpracovaniVysledek report, in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavOdpovedType
        
        Private stavDatumField As DatumType1
        
        Private sestavaDatumCasField As DatumCasType1
        
        Private skutecnostStavField() As SkutecnostStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each record becomes its own SkutecnostStav element with no wrapper; nothing here creates
        ''' an empty array, so callers should check the property for Nothing before looping over it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SkutecnostStav")>  _
        Public Property SkutecnostStav() As SkutecnostStavType()
            Get
                Return Me.skutecnostStavField
            End Get
            Set
                Me.skutecnostStavField = value
            End Set
        End Property
        
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one TypMaximum value and a repeated Polozka list of ZpracovaniHlaseniTypePolozka
    ''' entries. Nothing here computes TypMaximum from the entries' Typ values or checks the two
    ''' against each other, so a caller sees exactly what the XML holds.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniType
        
        Private typMaximumField As ZpracovaniVysledekTypType
        
        Private polozkaField() As ZpracovaniHlaseniTypePolozka
        
        Public Property TypMaximum() As ZpracovaniVysledekTypType
            Get
                Return Me.typMaximumField
            End Get
            Set
                Me.typMaximumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened: each entry becomes a Polozka element directly inside this report's element,
        ''' written after TypMaximum.
        ''' </summary>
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
    
    ''' <summary>
    ''' AnonymousType=True marks this as a schema type without a name of its own, defined inline in
    ''' ZpracovaniHlaseniType's Polozka element; having no XML type name, it cannot be chosen
    ''' through xsi:type and appears only as such a Polozka child. Each entry carries Typ, ID and
    ''' Text elements in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniTypePolozka
        
        Private typField As ZpracovaniVysledekTypType
        
        Private idField As ZpracovaniVysledekIDType
        
        Private textField As ZpracovaniVysledekTextType
        
        Public Property Typ() As ZpracovaniVysledekTypType
            Get
                Return Me.typField
            End Get
            Set
                Me.typField = value
            End Set
        End Property
        
        Public Property ID() As ZpracovaniVysledekIDType
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Text() As ZpracovaniVysledekTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one Paragraf value with one PolozkaRozpoctova value; it is one of the two classes
    ''' UrovenDetailniVyberType.Item accepts, the other being RezervaceVyber. Unlike the Kod/KodDo
    ''' classes below, it combines two different code types instead of two values of one type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ParagrafPolozkaRozpoctovaVyberType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One of the two forms SkutecnostStavPozadavekType.Item accepts: a single choice object,
    ''' followed by any number of PreuctovaniSkutecnostiDruh elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class UrovenDetailniVyberType
        
        ''' <summary>
        ''' Holds one alternative object or Nothing; the attributes on Item below are the only place
        ''' the allowed classes are listed.
        ''' </summary>
        Private itemField As Object
        
        Private preuctovaniSkutecnostiDruhField() As PreuctovaniSkutecnostiDruhType
        
        ''' <summary>
        ''' Two XmlElement attributes on an Object member form an XML choice. On write, the runtime
        ''' type of the stored object picks the element name, ParagrafPolozkaRozpoctovaVyber or
        ''' RezervaceVyber; on read, the element name picks which class is created. Storing an
        ''' object of any other type makes serialization throw InvalidOperationException, and a
        ''' caller reading Item must test its type, for example with TypeOf, before casting.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafPolozkaRozpoctovaVyber", GetType(ParagrafPolozkaRozpoctovaVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened: one PreuctovaniSkutecnostiDruh element per entry, written after the choice
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiDruh")>  _
        Public Property PreuctovaniSkutecnostiDruh() As PreuctovaniSkutecnostiDruhType()
            Get
                Return Me.preuctovaniSkutecnostiDruhField
            End Get
            Set
                Me.preuctovaniSkutecnostiDruhField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds one RezervaceCislo and a repeated PolozkaCislo list. The same class is an allowed
    ''' choice in both UrovenDetailniVyberType.Item and UrovenSoucetVyberType.Items, so a change
    ''' here affects both forms. With no TypeName given, its XML type name is the class name
    ''' exactly, without the Type suffix the other classes carry.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceVyber
        
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private polozkaCisloField() As RezervacePolozkaCisloType
        
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened: each entry is its own PolozkaCislo element after RezervaceCislo; a Nothing or
        ''' empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PolozkaCislo")>  _
        Public Property PolozkaCislo() As RezervacePolozkaCisloType()
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Nine independent repeated lists, one per code kind, each item being one of the Kod/KodDo
    ''' classes below. Lists are written in declared order from ZdrojVyber to ZnakUcelovyVyber, and
    ''' a list left Nothing or empty adds nothing to the XML. MistoFinancni, the first of
    ''' SkutecnostStavType's ten elements, has no list here; SkutecnostStavPozadavekType carries it
    ''' as a single value instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class KorunaIdentifikaceVyberType
        
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType
        
        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType
        
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType
        
        ''' <summary>
        ''' Each ZdrojVyberType in the array becomes one ZdrojVyber element; the eight properties
        ''' below map the same way to their own element names.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("JednotkaZaznamovaVyber")>  _
        Public Property JednotkaZaznamovaVyber() As JednotkaZaznamovaVyberType()
            Get
                Return Me.jednotkaZaznamovaVyberField
            End Get
            Set
                Me.jednotkaZaznamovaVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("JednotkaUzemniVyber")>  _
        Public Property JednotkaUzemniVyber() As JednotkaUzemniVyberType()
            Get
                Return Me.jednotkaUzemniVyberField
            End Get
            Set
                Me.jednotkaUzemniVyberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("ZnakUcelovyVyber")>  _
        Public Property ZnakUcelovyVyber() As ZnakUcelovyVyberType()
            Get
                Return Me.znakUcelovyVyberField
            End Get
            Set
                Me.znakUcelovyVyberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds two values of one code type, Kod and KodDo, written as two child elements in that
    ''' order. The class neither orders, compares nor requires them, so whether KodDo may be absent
    ''' or how it relates to Kod is left to the caller and the service; the eight classes that
    ''' follow repeat this shape for other code types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZdrojVyberType
        
        Private kodField As ZdrojType
        
        Private kodDoField As ZdrojType
        
        Public Property Kod() As ZdrojType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As ZdrojType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same Kod/KodDo shape over ParagrafType, the type also used singly by
    ''' SkutecnostStavType.Paragraf and ParagrafPolozkaRozpoctovaVyberType.Paragraf.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ParagrafVyberType
        
        Private kodField As ParagrafType
        
        Private kodDoField As ParagrafType
        
        Public Property Kod() As ParagrafType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As ParagrafType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses PolozkaRozpoctovaType, the same type as the single PolozkaRozpoctova members of
    ''' SkutecnostStavType and ParagrafPolozkaRozpoctovaVyberType, so a change to that type affects
    ''' these values and the results together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PolozkaRozpoctovaVyberType
        
        Private kodField As PolozkaRozpoctovaType
        
        Private kodDoField As PolozkaRozpoctovaType
        
        Public Property Kod() As PolozkaRozpoctovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As PolozkaRozpoctovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class StrukturaPrijmovaVydajovaVyberType
        
        Private kodField As StrukturaPrijmovaVydajovaType
        
        Private kodDoField As StrukturaPrijmovaVydajovaType
        
        Public Property Kod() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses EdsSmvsAkce1Type, the same type as SkutecnostStavType.EdsSmvsAkce, so values in these
    ''' pairs and in the result records share one representation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class EdsSmvsAkceVyberType
        
        Private kodField As EdsSmvsAkce1Type
        
        Private kodDoField As EdsSmvsAkce1Type
        
        Public Property Kod() As EdsSmvsAkce1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As EdsSmvsAkce1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses Ucel1Type, the type of SkutecnostStavType.Ucel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class UcelVyberType
        
        Private kodField As Ucel1Type
        
        Private kodDoField As Ucel1Type
        
        Public Property Kod() As Ucel1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As Ucel1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses JednotkaZaznamova1Type, the type of SkutecnostStavType.JednotkaZaznamova.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class JednotkaZaznamovaVyberType
        
        Private kodField As JednotkaZaznamova1Type
        
        Private kodDoField As JednotkaZaznamova1Type
        
        Public Property Kod() As JednotkaZaznamova1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As JednotkaZaznamova1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses JednotkaUzemni1Type, the type of SkutecnostStavType.JednotkaUzemni.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class JednotkaUzemniVyberType
        
        Private kodField As JednotkaUzemni1Type
        
        Private kodDoField As JednotkaUzemni1Type
        
        Public Property Kod() As JednotkaUzemni1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As JednotkaUzemni1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Uses ZnakUcelovy1Type, the type of SkutecnostStavType.ZnakUcelovy; it is the item type of
    ''' the last list in KorunaIdentifikaceVyberType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZnakUcelovyVyberType
        
        Private kodField As ZnakUcelovy1Type
        
        Private kodDoField As ZnakUcelovy1Type
        
        Public Property Kod() As ZnakUcelovy1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As ZnakUcelovy1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The second form SkutecnostStavPozadavekType.Item accepts. Unlike UrovenDetailniVyberType,
    ''' whose choice holds one object, this holds an array of choices, so KorunaIdentifikaceVyber
    ''' and RezervaceVyber elements may repeat and interleave in any order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class UrovenSoucetVyberType
        
        ''' <summary>
        ''' An Object array lets both alternative classes share one ordered sequence, keeping their
        ''' relative order.
        ''' </summary>
        Private itemsField() As Object
        
        ''' <summary>
        ''' Two XmlElement attributes on an Object array make a repeating choice: each entry is
        ''' written as KorunaIdentifikaceVyber or RezervaceVyber according to its runtime type, in
        ''' array order, and on read the entries come back in document order with the class chosen
        ''' by element name. An entry of any other type makes serialization throw
        ''' InvalidOperationException, and callers walking the array must test each entry's type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("KorunaIdentifikaceVyber", GetType(KorunaIdentifikaceVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level shape holding DavkaIdExterni, two dates StavDatumOd and StavDatum, one
    ''' MistoFinancni, and one Item that is either a UrovenDetailniVyberType or a
    ''' UrovenSoucetVyberType. StavDatum uses DatumType1, the same type as StavDatum on
    ''' SkutecnostStavOdpovedType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class SkutecnostStavPozadavekType
        
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private stavDatumOdField As DatumType1
        
        Private stavDatumField As DatumType1
        
        Private mistoFinancniField As MistoFinancniType
        
        ''' <summary>
        ''' Declared as Object, so the compiler cannot restrict what is stored here; only the
        ''' serializer enforces the two allowed classes listed on Item.
        ''' </summary>
        Private itemField As Object
        
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        Public Property StavDatumOd() As DatumType1
            Get
                Return Me.stavDatumOdField
            End Get
            Set
                Me.stavDatumOdField = value
            End Set
        End Property
        
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        Public Property MistoFinancni() As MistoFinancniType
            Get
                Return Me.mistoFinancniField
            End Get
            Set
                Me.mistoFinancniField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On write the runtime type selects the element, UrovenDetailniVyber for
        ''' UrovenDetailniVyberType and UrovenSoucetVyber for UrovenSoucetVyberType; any other
        ''' object makes serialization throw InvalidOperationException, and Nothing writes neither
        ''' element. Since Item is a single reference, one object can carry only one of the two
        ''' forms.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("UrovenDetailniVyber", GetType(UrovenDetailniVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("UrovenSoucetVyber", GetType(UrovenSoucetVyberType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members to IDType; its only effect is a separate XML type name in the Risre Types v1
    ''' namespace URN, used as the declared type of SkutecnostStavPozadavekType.DavkaIdExterni.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class DavkaIdExterniType
        Inherits IDType
    End Class
    
End Namespace
