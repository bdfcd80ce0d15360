' Declares XML-serializable classes in one schema namespace, which XmlType sets on each class, for
' a SkutecnostStavPozadavekType selection and two result shapes, SkutecnostStavOdpovedType and
' RozpocetCerpaniStavOdpovedType. The selection carries dates, a MistoFinancni value and one Item.
' That Item is either a UrovenDetailniVyberType or a UrovenSoucetVyberType, which in turn hold
' Kod/KodDo pair arrays or RezervaceVyber entries. SkutecnostStavOdpovedType nests
' SkutecnostStavType rows, then their StavRezervace and StavBezRezervace parts, then Polozka,
' Castka and Pohyb arrays, while RozpocetCerpaniStavOdpovedType returns flat rows with Castka
' arrays only. Every property is a bare get and set over its private field, with no checks or
' defaults, so XmlSerializer fills and reads these fields directly and the setters can be called
' in any order.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavBezRezervaceType
        
        ''' <summary>
        ''' SkutecnostStavBezRezervaceType has the same Castka and Pohyb arrays as
        ''' SkutecnostStavRezervacePolozkaType but no Cislo. SkutecnostStavType holds at most one
        ''' instance of it in StavBezRezervace, next to its StavRezervace array.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
        ''' <summary>
        ''' Entries are SkutecnostStavPohybType, the same class that
        ''' SkutecnostStavRezervacePolozkaType.Pohyb uses, so changing that class alters both
        ''' branches of a SkutecnostStav row at once.
        ''' </summary>
        Private pohybField() As SkutecnostStavPohybType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                ' Returns the stored array itself, not a copy. Changing an element through the
                ' result therefore changes this object, and a later serialization writes that
                ' change.
                Return Me.castkaField
            End Get
            Set
                ' XmlSerializer writes no Castka element for either Nothing or an empty array.
                ' Because XmlElement is on an array property, each entry becomes its own Castka
                ' element directly under the parent, with no wrapping list element.
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                Return Me.pohybField
            End Get
            Set
                ' To read Pohyb, XmlSerializer builds the array from the Pohyb child elements and
                ' then calls this setter. A public setter is therefore needed for reading to fill
                ' this property.
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavPohybType
        
        ''' <summary>
        ''' SkutecnostStavPohybType has no XmlElement attributes, so its elements take the property
        ''' names DokladId, DokladDatum, RozpocetAktualizaceDatum and Castka as written.
        ''' </summary>
        Private dokladIdField As DokladIdType
        
        ''' <summary>
        ''' Uses DatumType1, the same type as StavDatum in SkutecnostStavOdpovedType and as both
        ''' dates in SkutecnostStavPozadavekType.
        ''' </summary>
        Private dokladDatumField As DatumType1
        
        ''' <summary>
        ''' Has its own RozpocetAktualizaceDatumType rather than DatumType1. A DokladDatum value
        ''' therefore cannot be assigned here unless a conversion between the two types exists.
        ''' </summary>
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        ''' <summary>
        ''' Holds a single value, whereas the classes that hold Pohyb keep Castka as arrays. One
        ''' Pohyb entry therefore yields at most one Castka element.
        ''' </summary>
        Private castkaField As HodnotaTypCastkaType
        
        '''<remarks/>
        Public Property DokladId() As DokladIdType
            Get
                Return Me.dokladIdField
            End Get
            Set
                Me.dokladIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatum() As DatumType1
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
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
        Public Property Castka() As HodnotaTypCastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                ' Replacing the reference here leaves the parent's own Castka array untouched,
                ' since the two are separate fields in different objects.
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavRezervacePolozkaType
        
        ''' <summary>
        ''' SkutecnostStavRezervacePolozkaType keys its Castka and Pohyb arrays by Cislo. Cislo is a
        ''' RezervacePolozkaCisloType, the same type that RezervaceVyber.PolozkaCislo holds, so a
        ''' value read from a result can be assigned directly into a later selection.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Castka entries for this Polozka, written as repeated Castka elements with no wrapper.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
        Private pohybField() As SkutecnostStavPohybType
        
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
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Pohyb")>  _
        Public Property Pohyb() As SkutecnostStavPohybType()
            Get
                ' Like every array getter here, this hands out the live array. If two objects
                ' share one array, both see edits made through either of them.
                Return Me.pohybField
            End Get
            Set
                Me.pohybField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavRezervaceType
        
        ''' <summary>
        ''' SkutecnostStavRezervaceType groups Polozka entries under one RezervaceCislo. That value
        ''' is typed RezervaceCislo1Type, like RezervaceVyber.RezervaceCislo in the selection
        ''' classes.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Polozka entries are SkutecnostStavRezervacePolozkaType. The XML element name comes from
        ''' the XmlElement attribute on the property, not from this field name.
        ''' </summary>
        Private polozkaField() As SkutecnostStavRezervacePolozkaType
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavType
        
        ''' <summary>
        ''' The ten single-value fields from here through znakUcelovyField match
        ''' RozpocetCerpaniStavType field for field, in type and in order.
        ''' KorunaIdentifikaceVyberType offers Kod/KodDo pair arrays typed for nine of them. The
        ''' exception is MistoFinancni, which SkutecnostStavPozadavekType takes as one value.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        ''' <summary>
        ''' EdsSmvsAkce1Type is also the Kod and KodDo type of EdsSmvsAkceVyberType. The same holds
        ''' for the other numbered types below and their matching pair classes.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' An array, so one row may carry several StavRezervace elements, each a
        ''' SkutecnostStavRezervaceType with its own RezervaceCislo.
        ''' </summary>
        Private stavRezervaceField() As SkutecnostStavRezervaceType
        
        ''' <summary>
        ''' A single reference, unlike StavRezervace, so a row holds at most one StavBezRezervace
        ''' part. When it is Nothing, no StavBezRezervace element is written.
        ''' </summary>
        Private stavBezRezervaceField As SkutecnostStavBezRezervaceType
        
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
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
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
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StavRezervace")>  _
        Public Property StavRezervace() As SkutecnostStavRezervaceType()
            Get
                ' The array returned here is the stored one, and .NET arrays cannot grow in place.
                ' Adding an entry therefore means building a larger array and assigning it back
                ' through the setter.
                Return Me.stavRezervaceField
            End Get
            Set
                Me.stavRezervaceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavBezRezervace() As SkutecnostStavBezRezervaceType
            Get
                Return Me.stavBezRezervaceField
            End Get
            Set
                Me.stavBezRezervaceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavOdpovedType
        
        ''' <summary>
        ''' SkutecnostStavOdpovedType has the same four-field layout as
        ''' RozpocetCerpaniStavOdpovedType: StavDatum, SestavaDatumCas, a row array and
        ''' ZpracovaniVysledek. The two differ only in the row class, which here is
        ''' SkutecnostStavType.
        ''' </summary>
        Private stavDatumField As DatumType1
        
        ''' <summary>
        ''' DatumCasType1 is a different type from the DatumType1 of StavDatum. The two values live
        ''' in separate fields and nothing here relates them.
        ''' </summary>
        Private sestavaDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' Each SkutecnostStavType becomes one SkutecnostStav element directly under the parent.
        ''' Nothing or an empty array writes none.
        ''' </summary>
        Private skutecnostStavField() As SkutecnostStavType
        
        ''' <summary>
        ''' ZpracovaniHlaseniType is shared with RozpocetCerpaniStavOdpovedType.ZpracovaniVysledek,
        ''' so code that reads it can handle both result classes the same way.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SkutecnostStav")>  _
        Public Property SkutecnostStav() As SkutecnostStavType()
            Get
                Return Me.skutecnostStavField
            End Get
            Set
                Me.skutecnostStavField = value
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ParagrafPolozkaRozpoctovaVyberType
        
        ''' <summary>
        ''' ParagrafPolozkaRozpoctovaVyberType holds one Paragraf and one PolozkaRozpoctova value,
        ''' not Kod/KodDo pairs. It is one of the two classes that UrovenDetailniVyberType.Item
        ''' accepts.
        ''' </summary>
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UrovenDetailniVyberType
        
        ''' <summary>
        ''' Typed Object so it can hold either class listed on Item. XmlSerializer maps the runtime
        ''' type to an element name when writing, and maps the element name back to a type when
        ''' reading.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Independent of the Item choice; this array can be filled or left Nothing whichever class
        ''' Item holds.
        ''' </summary>
        Private preuctovaniSkutecnostiDruhField() As PreuctovaniSkutecnostiDruhType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafPolozkaRozpoctovaVyber", GetType(ParagrafPolozkaRozpoctovaVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Item() As Object
            Get
                ' The result is an Object, so callers must test its type, for example with TypeOf
                ' Item Is RezervaceVyber, before using its members.
                Return Me.itemField
            End Get
            Set
                ' Nothing is checked here and any object is stored. At serialization, a value that
                ' is neither ParagrafPolozkaRozpoctovaVyberType nor RezervaceVyber makes
                ' XmlSerializer throw InvalidOperationException. For example, a RezervaceVyber is
                ' written as a RezervaceVyber element, while a String fails.
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceVyber
        
        ''' <summary>
        ''' RezervaceVyber pairs one RezervaceCislo with a list of PolozkaCislo values. It appears
        ''' both as a UrovenDetailniVyberType.Item choice and among UrovenSoucetVyberType.Items.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' One PolozkaCislo element is written per entry after RezervaceCislo; an empty array or
        ''' Nothing writes none.
        ''' </summary>
        Private polozkaCisloField() As RezervacePolozkaCisloType
        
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class KorunaIdentifikaceVyberType
        
        ''' <summary>
        ''' KorunaIdentifikaceVyberType holds nine independent arrays of Kod/KodDo pair classes, one
        ''' for each field type of SkutecnostStavType apart from MistoFinancni. Any array left
        ''' Nothing produces no elements of its kind.
        ''' </summary>
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType
        
        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType
        
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ZdrojVyber")>  _
        Public Property ZdrojVyber() As ZdrojVyberType()
            Get
                ' Returns the stored ZdrojVyberType array, which is Nothing until something
                ' assigns it, so callers should test it before indexing.
                Return Me.zdrojVyberField
            End Get
            Set
                Me.zdrojVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ParagrafVyber")>  _
        Public Property ParagrafVyber() As ParagrafVyberType()
            Get
                Return Me.paragrafVyberField
            End Get
            Set
                Me.paragrafVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PolozkaRozpoctovaVyber")>  _
        Public Property PolozkaRozpoctovaVyber() As PolozkaRozpoctovaVyberType()
            Get
                Return Me.polozkaRozpoctovaVyberField
            End Get
            Set
                Me.polozkaRozpoctovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("StrukturaPrijmovaVydajovaVyber")>  _
        Public Property StrukturaPrijmovaVydajovaVyber() As StrukturaPrijmovaVydajovaVyberType()
            Get
                Return Me.strukturaPrijmovaVydajovaVyberField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("EdsSmvsAkceVyber")>  _
        Public Property EdsSmvsAkceVyber() As EdsSmvsAkceVyberType()
            Get
                Return Me.edsSmvsAkceVyberField
            End Get
            Set
                Me.edsSmvsAkceVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UcelVyber")>  _
        Public Property UcelVyber() As UcelVyberType()
            Get
                Return Me.ucelVyberField
            End Get
            Set
                Me.ucelVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaZaznamovaVyber")>  _
        Public Property JednotkaZaznamovaVyber() As JednotkaZaznamovaVyberType()
            Get
                Return Me.jednotkaZaznamovaVyberField
            End Get
            Set
                Me.jednotkaZaznamovaVyberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("JednotkaUzemniVyber")>  _
        Public Property JednotkaUzemniVyber() As JednotkaUzemniVyberType()
            Get
                Return Me.jednotkaUzemniVyberField
            End Get
            Set
                Me.jednotkaUzemniVyberField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ZdrojVyberType
        
        ''' <summary>
        ''' ZdrojVyberType pairs Kod and KodDo, both ZdrojType. Nothing here requires both to be set
        ''' or checks how they relate, so any such rule lives in the code that fills or reads them.
        ''' </summary>
        Private kodField As ZdrojType
        
        Private kodDoField As ZdrojType
        
        '''<remarks/>
        Public Property Kod() As ZdrojType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ZdrojType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ParagrafVyberType
        
        ''' <summary>
        ''' Same Kod/KodDo shape as ZdrojVyberType, typed ParagrafType.
        ''' ParagrafPolozkaRozpoctovaVyberType, by contrast, holds a single ParagrafType instead of
        ''' a pair.
        ''' </summary>
        Private kodField As ParagrafType
        
        Private kodDoField As ParagrafType
        
        '''<remarks/>
        Public Property Kod() As ParagrafType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ParagrafType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class PolozkaRozpoctovaVyberType
        
        ''' <summary>
        ''' Kod/KodDo pair over PolozkaRozpoctovaType. It is unrelated to
        ''' ParagrafPolozkaRozpoctovaVyberType, a separate single-value class.
        ''' </summary>
        Private kodField As PolozkaRozpoctovaType
        
        Private kodDoField As PolozkaRozpoctovaType
        
        '''<remarks/>
        Public Property Kod() As PolozkaRozpoctovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As PolozkaRozpoctovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class StrukturaPrijmovaVydajovaVyberType
        
        ''' <summary>
        ''' Kod/KodDo pair typed StrukturaPrijmovaVydajovaType, matching the
        ''' StrukturaPrijmovaVydajova field of both row classes.
        ''' </summary>
        Private kodField As StrukturaPrijmovaVydajovaType
        
        Private kodDoField As StrukturaPrijmovaVydajovaType
        
        '''<remarks/>
        Public Property Kod() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class EdsSmvsAkceVyberType
        
        ''' <summary>
        ''' Uses EdsSmvsAkce1Type for both Kod and KodDo, the same numbered type the row classes use
        ''' for EdsSmvsAkce.
        ''' </summary>
        Private kodField As EdsSmvsAkce1Type
        
        Private kodDoField As EdsSmvsAkce1Type
        
        '''<remarks/>
        Public Property Kod() As EdsSmvsAkce1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As EdsSmvsAkce1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UcelVyberType
        
        ''' <summary>
        ''' Pair over Ucel1Type; KorunaIdentifikaceVyberType.UcelVyber can hold any number of these.
        ''' </summary>
        Private kodField As Ucel1Type
        
        Private kodDoField As Ucel1Type
        
        '''<remarks/>
        Public Property Kod() As Ucel1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As Ucel1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class JednotkaZaznamovaVyberType
        
        ''' <summary>
        ''' Pair over JednotkaZaznamova1Type, matching the JednotkaZaznamova field of
        ''' SkutecnostStavType and of RozpocetCerpaniStavType.
        ''' </summary>
        Private kodField As JednotkaZaznamova1Type
        
        Private kodDoField As JednotkaZaznamova1Type
        
        '''<remarks/>
        Public Property Kod() As JednotkaZaznamova1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As JednotkaZaznamova1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class JednotkaUzemniVyberType
        
        ''' <summary>
        ''' Pair over JednotkaUzemni1Type, again the type of the matching row field.
        ''' </summary>
        Private kodField As JednotkaUzemni1Type
        
        Private kodDoField As JednotkaUzemni1Type
        
        '''<remarks/>
        Public Property Kod() As JednotkaUzemni1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As JednotkaUzemni1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class ZnakUcelovyVyberType
        
        ''' <summary>
        ''' Last of the nine pair classes, over ZnakUcelovy1Type. No XmlElement is given, so its Kod
        ''' and KodDo elements are named after the properties.
        ''' </summary>
        Private kodField As ZnakUcelovy1Type
        
        Private kodDoField As ZnakUcelovy1Type
        
        '''<remarks/>
        Public Property Kod() As ZnakUcelovy1Type
            Get
                Return Me.kodField
            End Get
            Set
                Me.kodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KodDo() As ZnakUcelovy1Type
            Get
                Return Me.kodDoField
            End Get
            Set
                Me.kodDoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class UrovenSoucetVyberType
        
        ''' <summary>
        ''' UrovenSoucetVyberType keeps a mixed Object array. XmlSerializer writes each entry as
        ''' KorunaIdentifikaceVyber or RezervaceVyber according to its runtime type, keeping array
        ''' order, and reads mixed elements back in document order.
        ''' </summary>
        Private itemsField() As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("KorunaIdentifikaceVyber", GetType(KorunaIdentifikaceVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVyber", GetType(RezervaceVyber))>  _
        Public Property Items() As Object()
            Get
                ' For example, an array {KorunaIdentifikaceVyberType, RezervaceVyber,
                ' KorunaIdentifikaceVyberType} is written as three sibling elements in that order.
                ' Callers reading it must check the type of each entry.
                Return Me.itemsField
            End Get
            Set
                ' The setter accepts the array unchecked. Any entry of another type, including a
                ' plain Object, makes serialization fail with InvalidOperationException.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class SkutecnostStavPozadavekType
        
        ''' <summary>
        ''' SkutecnostStavPozadavekType carries DavkaIdExterni, two DatumType1 values and one
        ''' MistoFinancni. It also has an Item that holds either a UrovenDetailniVyberType or a
        ''' UrovenSoucetVyberType.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        ''' <summary>
        ''' StavDatumOd and StavDatum share DatumType1. No code here compares them or requires
        ''' StavDatumOd to be set.
        ''' </summary>
        Private stavDatumOdField As DatumType1
        
        Private stavDatumField As DatumType1
        
        ''' <summary>
        ''' A single MistoFinancniType, not a pair array, of the same type as MistoFinancni on the
        ''' row classes.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        ''' <summary>
        ''' Typed Object to hold the two-way choice declared on Item below.
        ''' </summary>
        Private itemField As Object
        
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
        Public Property StavDatumOd() As DatumType1
            Get
                Return Me.stavDatumOdField
            End Get
            Set
                Me.stavDatumOdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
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
        <System.Xml.Serialization.XmlElementAttribute("UrovenDetailniVyber", GetType(UrovenDetailniVyberType)),  _
         System.Xml.Serialization.XmlElementAttribute("UrovenSoucetVyber", GetType(UrovenSoucetVyberType))>  _
        Public Property Item() As Object
            Get
                ' With Option Strict Off, a caller can write late-bound access such as Item.Items
                ' without a cast. That compiles, but it fails at run time when Item holds the
                ' other class or Nothing.
                Return Me.itemField
            End Get
            Set
                ' A UrovenSoucetVyberType is written as a UrovenSoucetVyber element and a
                ' UrovenDetailniVyberType as UrovenDetailniVyber. Nothing writes neither, and any
                ' other type throws when serialized.
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavType
        
        ''' <summary>
        ''' RozpocetCerpaniStavType repeats the ten single-value fields of SkutecnostStavType but
        ''' ends with a Castka array instead of StavRezervace and StavBezRezervace, so its rows
        ''' carry no Pohyb detail.
        ''' </summary>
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
        ''' Castka entries sit directly on the row and are written as repeated Castka elements; this
        ''' is the only array in the class.
        ''' </summary>
        Private castkaField() As HodnotaTypCastkaType
        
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
        Public Property StrukturaPrijmovaVydajova() As StrukturaPrijmovaVydajovaType
            Get
                Return Me.strukturaPrijmovaVydajovaField
            End Get
            Set
                Me.strukturaPrijmovaVydajovaField = value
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
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Castka")>  _
        Public Property Castka() As HodnotaTypCastkaType()
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpocetCerpaniStavOdpovedType
        
        ''' <summary>
        ''' RozpocetCerpaniStavOdpovedType mirrors SkutecnostStavOdpovedType field for field, and
        ''' only the row array type differs.
        ''' </summary>
        Private stavDatumField As DatumType1
        
        Private sestavaDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' Each RozpocetCerpaniStavType becomes one RozpocetCerpaniStav element, named by the
        ''' XmlElement attribute on the property.
        ''' </summary>
        Private rozpocetCerpaniStavField() As RozpocetCerpaniStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property StavDatum() As DatumType1
            Get
                Return Me.stavDatumField
            End Get
            Set
                Me.stavDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SestavaDatumCas() As DatumCasType1
            Get
                Return Me.sestavaDatumCasField
            End Get
            Set
                Me.sestavaDatumCasField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStav")>  _
        Public Property RozpocetCerpaniStav() As RozpocetCerpaniStavType()
            Get
                Return Me.rozpocetCerpaniStavField
            End Get
            Set
                Me.rozpocetCerpaniStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' Returns the stored ZpracovaniHlaseniType reference unchanged. It is Nothing
                ' until a caller or XmlSerializer assigns it.
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
