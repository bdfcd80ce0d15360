' Declares plain data classes that XmlSerializer maps to and from XML in the Risre v1 and Risre
' Types v1 namespaces. Each class keeps private fields behind get/set properties that only store
' and return the value. The attributes on each class and property set the XML element name, the
' namespace, and whether a value becomes an element, an attribute or element text. The classes
' nest into larger structures: the classes whose names end in Odpoved hold a repeated record list
' or a single record, next to a shared ZpracovaniVysledek. The batch classes wrap Polozka items
' numbered by a Cislo attribute. DavkaOdpovedType returns an IdentifikatorGUIDType that
' DavkaDotazType accepts back as one of its two alternative keys.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DavkaIdExterniType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Partial Public Class IDType
        Inherits Object
        
        ''' <summary>
        ''' Holds the single string this type carries. The class-level XmlInclude registers
        ''' DavkaIdExterniType with the serializer as a type derived from IDType. Such an instance
        ''' is then written with an xsi:type marker wherever an IDType is expected, and read back as
        ''' that subtype. Without the include, XmlSerializer throws InvalidOperationException on
        ''' meeting an unregistered subtype. IDType and IdentifikatorGUIDType are the two classes
        ''' here mapped to the Types v1 namespace; the others use Risre v1.
        ''' </summary>
        Private valueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="ID")>  _
        Public Property Value() As String
            Get
                ' XmlText writes Value as the element's own text content instead of a child
                ' element, typed xs:ID. In XML Schema that type is a name with no spaces or colon
                ' that does not start with a digit, and it is unique within a document. When Value
                ' is Nothing, no text is written.
                Return Me.valueField
            End Get
            Set
                ' Stores the string reference exactly as given, with no trimming or checks.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavType
        Inherits Object
        
        ''' <summary>
        ''' One entry of the RozpocetCerpaniStav list in RozpocetCerpaniStavOdpovedType. It has ten
        ''' single classification values followed by a repeated Castka list. XmlSerializer writes
        ''' the elements in the order the properties are declared, so moving a property changes the
        ''' element order in the XML that a sequence-based schema checks. A property left Nothing is
        ''' omitted from the output.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        ''' <summary>
        ''' The type names with a 1 suffix are used as they stand. The same field types recur in
        ''' RozpocetStavType and RezervaceDokladPolozkaType, so their values can be assigned between
        ''' those classes directly.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' Holds whatever array reference the setter received; it may be Nothing, empty or of any
        ''' length.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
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
        ''' Without a wrapper element, each array entry becomes its own Castka element directly
        ''' inside this record. For example, a three-item array becomes three consecutive Castka
        ''' siblings after ZnakUcelovy. Nothing or an empty array writes no Castka at all. Reading
        ''' XML that has no Castka leaves this property Nothing rather than an empty array, so loops
        ''' over it need a Nothing check first.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                ' Returns the stored array itself rather than a copy, so changing an entry through
                ' the result changes this object.
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavOdpovedType
        Inherits Object
        
        ''' <summary>
        ''' Has the same four-part shape as RozpocetStavOdpovedType: StavDatum, SestavaDatumCas, a
        ''' repeated record list, then ZpracovaniVysledek. Only the record type and its element name
        ''' differ, so code handling both classes must pick the matching record class.
        ''' </summary>
        Private stavDatumField As DatumType1
        
        Private sestavaDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' Array of records, written in array order as repeated RozpocetCerpaniStav elements.
        ''' </summary>
        Private rozpocetCerpaniStavField() As RozpocetCerpaniStavType
        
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
        ''' Entries appear as consecutive RozpocetCerpaniStav elements between SestavaDatumCas and
        ''' ZpracovaniVysledek. A two-entry array gives two sibling elements, and Nothing gives
        ''' none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStav")>  _
        Public Property RozpocetCerpaniStav() As RozpocetCerpaniStavType()
            Get
                Return Me.rozpocetCerpaniStavField
            End Get
            Set
                Me.rozpocetCerpaniStavField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ZpracovaniHlaseniType appears as ZpracovaniVysledek in five classes here: this one,
        ''' RozpocetStavOdpovedType, DavkaOdpovedType, PreuctovaniSkutecnostiOdpovedType and
        ''' PreuctovaniSkutecnostiVypisType. One routine that reads it can serve all five.
        ''' </summary>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class MistoFinancniVyberType
        Inherits Object
        
        ''' <summary>
        ''' Kod and KodDo share MistoFinancniType and are written in that order. Either may be
        ''' Nothing and is then left out. This class does not compare or order the two values.
        ''' </summary>
        Private kodField As MistoFinancniType
        
        Private kodDoField As MistoFinancniType
        
        Public Property Kod() As MistoFinancniType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        Public Property KodDo() As MistoFinancniType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavStavType
        Inherits Object
        
        ''' <summary>
        ''' Entry type for the repeated Stav list in RozpocetStavType. It holds OperaceTyp,
        ''' RozpocetStatus and its own Castka list, in that order.
        ''' </summary>
        Private operaceTypField As OperaceTypType
        
        Private rozpocetStatusField As RozpocetStatusType
        
        Private castkaField() As RozpocetDruhCastkaType
        
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property
        
        Public Property RozpocetStatus() As RozpocetStatusType
            Get
                Return Me.rozpocetStatusField
            End Get
            Set
                Me.rozpocetStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This Castka list uses RozpocetDruhCastkaType, while the Castka list in
        ''' RozpocetCerpaniStavType uses HodnotaTypCastkaType. Both are written under the same
        ''' element name, so the enclosing element, not the name, decides which class a Castka
        ''' element is read into.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As RozpocetDruhCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavType
        Inherits Object
        
        ''' <summary>
        ''' Entry of the RozpocetStav list in RozpocetStavOdpovedType. Its first seven
        ''' classification properties match RozpocetCerpaniStavType in name, type and order. After
        ''' them come three single CastkaType amounts and a repeated Stav list, where that class has
        ''' JednotkaZaznamova, JednotkaUzemni, ZnakUcelovy and Castka.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        ''' <summary>
        ''' These three single amounts are written as separate elements in the order
        ''' RozpocetSchvaleny, RozpocetKonecny, RozpocetPoZmenach. The declaration order of the
        ''' properties, not their names, fixes this order in the XML.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        ''' <summary>
        ''' Holds the nested status entries as an array reference, stored without copying.
        ''' </summary>
        Private stavField() As RozpocetStavStavType
        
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
        
        Public Property RozpocetSchvaleny() As CastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        Public Property RozpocetKonecny() As CastkaType
            Get
                Return Me.rozpocetKonecnyField
            End Get
            Set
                Me.rozpocetKonecnyField = value
            End Set
        End Property
        
        Public Property RozpocetPoZmenach() As CastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array entry becomes a Stav element containing its own OperaceTyp, RozpocetStatus
        ''' and Castka children. For example, a record with two entries yields two Stav elements
        ''' after RozpocetPoZmenach.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Stav")>  _
        Public Property Stav() As RozpocetStavStavType()
            Get
                Return Me.stavField
            End Get
            Set
                Me.stavField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetStavOdpovedType
        Inherits Object
        
        ''' <summary>
        ''' Same member layout as RozpocetCerpaniStavOdpovedType, except that the record list holds
        ''' RozpocetStavType entries.
        ''' </summary>
        Private stavDatumField As DatumType1
        
        Private sestavaDatumCasField As DatumCasType1
        
        Private rozpocetStavField() As RozpocetStavType
        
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
        ''' Records are written as repeated RozpocetStav elements in array order. As with the other
        ''' flat arrays here, reading XML with no such element leaves this property Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RozpocetStav")>  _
        Public Property RozpocetStav() As RozpocetStavType()
            Get
                Return Me.rozpocetStavField
            End Get
            Set
                Me.rozpocetStavField = value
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaZpracovaniStavType
        Inherits Object
        
        ''' <summary>
        ''' DavkaIdZpracovani has the same IdentifikatorGUIDType as the DavkaIdZpracovani
        ''' alternative of DavkaDotazType.Item. A value read from DavkaOdpovedType.Stav can
        ''' therefore be assigned directly to DavkaDotazType.Item and is serialized under the same
        ''' element name.
        ''' </summary>
        Private davkaIdZpracovaniField As IdentifikatorGUIDType
        
        Private davkaStatusField As DavkaZpracovaniStatusType
        
        Private zpracovaniUkonceniPredpokladaneDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' IdentifikatorGUIDType declares no members of its own beyond IdentifikatorType. Its
        ''' content comes from that base class, while the type itself is mapped to the Types v1
        ''' namespace.
        ''' </summary>
        Public Property DavkaIdZpracovani() As IdentifikatorGUIDType
            Get
                Return Me.davkaIdZpracovaniField
            End Get
            Set
                Me.davkaIdZpracovaniField = value
            End Set
        End Property
        
        Public Property DavkaStatus() As DavkaZpracovaniStatusType
            Get
                Return Me.davkaStatusField
            End Get
            Set
                Me.davkaStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses DatumCasType1, the same type as SestavaDatumCas in the Odpoved classes, so values
        ''' of either can be handled by one routine.
        ''' </summary>
        Public Property ZpracovaniUkonceniPredpokladaneDatumCas() As DatumCasType1
            Get
                Return Me.zpracovaniUkonceniPredpokladaneDatumCasField
            End Get
            Set
                Me.zpracovaniUkonceniPredpokladaneDatumCasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Partial Public Class IdentifikatorGUIDType
        Inherits IdentifikatorType
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaOdpovedType
        Inherits Object
        
        ''' <summary>
        ''' Holds a single DavkaZpracovaniStavType rather than an array, followed by the shared
        ''' ZpracovaniVysledek. Stav is written first.
        ''' </summary>
        Private stavField As DavkaZpracovaniStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property Stav() As DavkaZpracovaniStavType
            Get
                Return Me.stavField
            End Get
            Set
                Me.stavField = value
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaDotazType
        Inherits Object
        
        ''' <summary>
        ''' Typed Object because the XML holds exactly one of two alternative elements at this
        ''' position. Only instances of DavkaIdExterniType or IdentifikatorGUIDType can be
        ''' serialized here.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Written after the Item element. When left Nothing, the element is omitted.
        ''' </summary>
        Private seznamZpravPredaniOkamzitePriznakField As PriznakType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DavkaIdExterni", GetType(DavkaIdExterniType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaIdZpracovani", GetType(IdentifikatorGUIDType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                ' The setter accepts any object, and the element name is chosen from the value's
                ' runtime type at serialization. A DavkaIdExterniType is written as DavkaIdExterni
                ' and an IdentifikatorGUIDType as DavkaIdZpracovani. Any other type makes
                ' XmlSerializer throw InvalidOperationException. On reading, the element name
                ' decides which class is created, so callers test the result with TypeOf before
                ' casting.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SeznamZpravPredaniOkamzitePriznak() As PriznakType
            Get
                Return Me.seznamZpravPredaniOkamzitePriznakField
            End Get
            Set
                Me.seznamZpravPredaniOkamzitePriznakField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPreuctovaniSkutecnostiVysledekType
        Inherits Object
        
        ''' <summary>
        ''' Holds only the Polozka list. Each entry pairs a Cislo attribute with one
        ''' PreuctovaniSkutecnostiOdpovedType, in the same Polozka-with-Cislo form as the items of
        ''' DavkaPreuctovaniSkutecnostiType.
        ''' </summary>
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                ' Stores the caller's array itself. Entries are serialized as consecutive Polozka
                ' elements in array order with no wrapper.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPolozkaPreuctovaniSkutecnostiVysledekType
        Inherits Object
        
        ''' <summary>
        ''' Written as a child element of Polozka, whereas Cislo below is written as an attribute on
        ''' Polozka.
        ''' </summary>
        Private preuctovaniSkutecnostiVysledekField As PreuctovaniSkutecnostiOdpovedType
        
        Private cisloField As String
        
        '''<remarks/>
        Public Property PreuctovaniSkutecnostiVysledek() As PreuctovaniSkutecnostiOdpovedType
            Get
                Return Me.preuctovaniSkutecnostiVysledekField
            End Get
            Set
                Me.preuctovaniSkutecnostiVysledekField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                ' Cislo becomes an XML attribute on the Polozka element. It is a String typed
                ' positiveInteger, so the text goes out as stored: "3" gives Cislo="3". The schema
                ' type admits only whole numbers from 1 upward, but the property accepts any
                ' string. A Nothing value leaves the attribute off.
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiOdpovedType
        Inherits Object
        
        ''' <summary>
        ''' Pairs the identification of one record with its ZpracovaniVysledek. Both are single
        ''' elements, written in that order.
        ''' </summary>
        Private preuctovaniSkutecnostiIdentifikaceField As PreuctovaniSkutecnostiIdentifikaceType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property PreuctovaniSkutecnostiIdentifikace() As PreuctovaniSkutecnostiIdentifikaceType
            Get
                Return Me.preuctovaniSkutecnostiIdentifikaceField
            End Get
            Set
                Me.preuctovaniSkutecnostiIdentifikaceField = value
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
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiIdentifikaceType
        Inherits Object
        
        ''' <summary>
        ''' Holds only DokladCislo. PreuctovaniSkutecnostiStavType uses the same
        ''' PreuctovaniSkutecnostiDokladCisloType, so a value from either class can be compared or
        ''' copied to the other.
        ''' </summary>
        Private dokladCisloField As PreuctovaniSkutecnostiDokladCisloType
        
        Public Property DokladCislo() As PreuctovaniSkutecnostiDokladCisloType
            Get
                Return Me.dokladCisloField
            End Get
            Set
                Me.dokladCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPolozkaPreuctovaniSkutecnostiType
        Inherits Object
        
        ''' <summary>
        ''' Submitted item counterpart of DavkaPolozkaPreuctovaniSkutecnostiVysledekType. It has the
        ''' same Cislo attribute but carries a PreuctovaniSkutecnostiType instead of a result.
        ''' </summary>
        Private preuctovaniSkutecnostiField As PreuctovaniSkutecnostiType
        
        Private cisloField As String
        
        '''<remarks/>
        Public Property PreuctovaniSkutecnosti() As PreuctovaniSkutecnostiType
            Get
                Return Me.preuctovaniSkutecnostiField
            End Get
            Set
                Me.preuctovaniSkutecnostiField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>  _
        Public Property Cislo() As String
            Get
                ' Same rules as the result item's Cislo: an attribute, typed positiveInteger,
                ' stored and written as plain text.
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DavkaPreuctovaniSkutecnostiType
        Inherits Object
        
        ''' <summary>
        ''' DavkaIdExterni has type DavkaIdExterniType, which the XmlInclude on IDType registers. It
        ''' is also the other alternative DavkaDotazType.Item accepts, so the same value can be
        ''' reused there. It is written before the Polozka elements.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiType
        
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
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiType()
            Get
                ' Returns the stored array. Each entry becomes a Polozka element carrying its own
                ' Cislo attribute, in array order.
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiStavType
        Inherits Object
        
        ''' <summary>
        ''' Entry of the PreuctovaniSkutecnostiStav list in PreuctovaniSkutecnostiVypisType. It
        ''' holds ZpracovaniStav, DokladCislo and ZalozeniDatumCas, in that order.
        ''' </summary>
        Private zpracovaniStavField As ZpracovaniStavType
        
        Private dokladCisloField As PreuctovaniSkutecnostiDokladCisloType
        
        Private zalozeniDatumCasField As DatumCasType1
        
        '''<remarks/>
        Public Property ZpracovaniStav() As ZpracovaniStavType
            Get
                Return Me.zpracovaniStavField
            End Get
            Set
                Me.zpracovaniStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladCislo() As PreuctovaniSkutecnostiDokladCisloType
            Get
                Return Me.dokladCisloField
            End Get
            Set
                Me.dokladCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZalozeniDatumCas() As DatumCasType1
            Get
                Return Me.zalozeniDatumCasField
            End Get
            Set
                Me.zalozeniDatumCasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiVypisType
        Inherits Object
        
        ''' <summary>
        ''' Repeated PreuctovaniSkutecnostiStav entries, written before the single
        ''' ZpracovaniVysledek. Reading XML with no entries leaves this Nothing.
        ''' </summary>
        Private preuctovaniSkutecnostiStavField() As PreuctovaniSkutecnostiStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiStav")>  _
        Public Property PreuctovaniSkutecnostiStav() As PreuctovaniSkutecnostiStavType()
            Get
                Return Me.preuctovaniSkutecnostiStavField
            End Get
            Set
                Me.preuctovaniSkutecnostiStavField = value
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
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PreuctovaniSkutecnostiDotazType
        Inherits Object
        
        ''' <summary>
        ''' Holds two single values, IdentifikatorExterni and MistoFinancni, written in that order.
        ''' Either may be left Nothing and is then omitted.
        ''' </summary>
        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType
        
        Private mistoFinancniField As MistoFinancniType
        
        '''<remarks/>
        Public Property IdentifikatorExterni() As PreuctovaniSkutecnostiIdentifikatorExterniType
            Get
                Return Me.identifikatorExterniField
            End Get
            Set
                Me.identifikatorExterniField = value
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
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceStavType
        Inherits Object
        
        ''' <summary>
        ''' Holds RezervaceCislo, RozpocetAktualizaceDatum and ZalozeniDatumCas. ZalozeniDatumCas
        ''' has the DatumCasType1 type also used in PreuctovaniSkutecnostiStavType.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private zalozeniDatumCasField As DatumCasType1
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZalozeniDatumCas() As DatumCasType1
            Get
                Return Me.zalozeniDatumCasField
            End Get
            Set
                Me.zalozeniDatumCasField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceDokladPolozkaType
        Inherits Object
        
        ''' <summary>
        ''' Carries the most properties in this file: seventeen single values and no arrays. Each
        ''' one left Nothing is simply omitted, so a partly filled instance still serializes.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        Private uzavreniPriznakField As PriznakType
        
        Private splatnostDatumField As SplatnostDatumType
        
        ''' <summary>
        ''' Castka and CerpaniCastka are both single CastkaType values, written in that order after
        ''' SplatnostDatum.
        ''' </summary>
        Private castkaField As CastkaType
        
        Private cerpaniCastkaField As CastkaType
        
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        ''' <summary>
        ''' EdsSmvsAkce comes before StrukturaPrijmovaVydajova here, the reverse of RozpocetStavType
        ''' and RozpocetCerpaniStavType. Code that copies these classification fields between the
        ''' classes must match them by name, not by position, and reordering either property changes
        ''' the XML element order.
        ''' </summary>
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        '''<remarks/>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UzavreniPriznak() As PriznakType
            Get
                Return Me.uzavreniPriznakField
            End Get
            Set
                Me.uzavreniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CerpaniCastka() As CastkaType
            Get
                Return Me.cerpaniCastkaField
            End Get
            Set
                Me.cerpaniCastkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As RezervacePolozkaText1Type
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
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
        Public Property Zdroj() As ZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set
                Me.zdrojField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamova1Type
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemni1Type
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZnakUcelovy() As ZnakUcelovy1Type
            Get
                ' The last four properties are Ucel, JednotkaZaznamova, JednotkaUzemni and
                ' ZnakUcelovy, in the same order as in RozpocetCerpaniStavType. No Castka list
                ' follows them here, so ZnakUcelovy is the final element written for this class.
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
End Namespace
