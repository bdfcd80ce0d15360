' Holds plain data classes that XmlSerializer writes to and reads from XML, each placed in the
' schema namespace named by its XmlTypeAttribute; every accessor only stores or returns a private
' field, so no member runs logic or validation. Properties typed as arrays carry
' XmlElementAttribute, so each entry becomes a sibling element with the given name and no wrapper
' element. The classes nest into trees: outer classes hold arrays of row classes, which hold
' arrays or single instances of smaller classes, and batch classes hold numbered item classes that
' each wrap one record. Several member types recur across classes, so the same value shapes appear
' at different places in the exchanged documents. Required members, ranges and counts are not
' enforced here and rest with callers and the receiving side.
Option Strict On
Option Explicit On


Namespace WsRisre028
    
    ''' <summary>
    ''' SerializableAttribute allows runtime serialization of instances,
    ''' DebuggerStepThroughAttribute makes the debugger step over these accessors, and
    ''' XmlTypeAttribute sets the XML namespace of the type. The class has one identifier, two
    ''' values of the same date type and ten selection arrays. It matches RozpocetStavPozadavekType
    ''' further down except for StavDatumOd and the three arrays JednotkaZaznamovaVyber,
    ''' JednotkaUzemniVyber and ZnakUcelovyVyber, so a change to a shared member must be made in
    ''' both classes by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetCerpaniStavPozadavekType
        
        ''' <summary>
        ''' Holds whatever instance the caller assigns. The setter keeps that reference, so later
        ''' changes to the object through another variable show up in what gets serialized.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        ''' <summary>
        ''' StavDatumOd and StavDatum share DatumType1, so the compiler cannot catch a swap between
        ''' them. Each is written under its own property name, which is the only thing that tells
        ''' them apart in the XML.
        ''' </summary>
        Private stavDatumOdField As DatumType1
        
        Private stavDatumField As DatumType1
        
        ''' <summary>
        ''' Array fields stay Nothing until assigned. Nothing and a zero-length array both produce
        ''' no MistoFinancniVyber elements, so the receiving side cannot tell the two apart.
        ''' </summary>
        Private mistoFinancniVyberField() As MistoFinancniVyberType
        
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        ''' <summary>
        ''' This array and the next two exist only in this class and have no counterpart in
        ''' RozpocetStavPozadavekType.
        ''' </summary>
        Private jednotkaZaznamovaVyberField() As JednotkaZaznamovaVyberType
        
        Private jednotkaUzemniVyberField() As JednotkaUzemniVyberType
        
        Private znakUcelovyVyberField() As ZnakUcelovyVyberType
        
        ''' <summary>
        ''' Properties without XmlElementAttribute are written under an element named after the
        ''' property itself, so renaming DavkaIdExterni or any similar property changes the XML
        ''' element name as well.
        ''' </summary>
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
        
        ''' <summary>
        ''' The name in XmlElementAttribute is repeated once per entry, in index order. With an
        ''' array of two entries, index 0 is written as the first MistoFinancniVyber element and
        ''' index 1 as the second. Arrays have a fixed length, so adding a selection means assigning
        ''' a new, longer array, for example with ReDim Preserve on a local copy followed by setting
        ''' the property again.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
        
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
        
        ''' <summary>
        ''' Like the other selection arrays, the setter stores the caller's array itself and does
        ''' not copy it, so replacing an element in that array afterwards changes the serialized
        ''' output.
        ''' </summary>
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
        
        ''' <summary>
        ''' Last of the ten selection arrays. XmlSerializer writes elements in the order the
        ''' properties are declared, so moving this property moves its elements within the message.
        ''' </summary>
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
    ''' One entry of the Stav array in RozpocetStavType. It pairs two single values with a
    ''' repeatable Castka list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetStavStavType
        
        Private operaceTypField As OperaceTypType
        
        Private rozpocetStatusField As RozpocetStatusType
        
        ''' <summary>
        ''' Holds the Castka entries. The property name is singular, but it holds an array and emits
        ''' one Castka element per entry.
        ''' </summary>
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
        ''' An entry of Nothing inside this array has no data to write. Callers looping over it
        ''' should test each entry as well as the array.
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
    
    ''' <summary>
    ''' One entry of the RozpocetStav array in RozpocetStavOdpovedType. It has seven single-valued
    ''' members, then three amounts of the same type, then the nested Stav list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetStavType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' StrukturaPrijmovaVydajova is declared before EdsSmvsAkce here.
        ''' PreuctovaniSkutecnostiPolozkaType declares the pair in the opposite order, so since
        ''' output follows declaration order, keep each class's order as it stands.
        ''' </summary>
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private ucelField As Ucel1Type
        
        ''' <summary>
        ''' RozpocetSchvaleny, RozpocetKonecny and RozpocetPoZmenach all share CastkaType, so
        ''' assigning one amount to the wrong property compiles without complaint. Only the property
        ''' name decides which element the value lands in.
        ''' </summary>
        Private rozpocetSchvalenyField As CastkaType
        
        Private rozpocetKonecnyField As CastkaType
        
        Private rozpocetPoZmenachField As CastkaType
        
        ''' <summary>
        ''' Repeatable Stav list for this row. It stays Nothing when never set and produces no Stav
        ''' elements when empty.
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
    
    ''' <summary>
    ''' Top of a three-level tree: RozpocetStav(i).Stav(j).Castka(k). Any of those arrays can be
    ''' Nothing, so code walking the tree must test each level before indexing or using For Each, or
    ''' it raises NullReferenceException. For example, a row whose Stav was never set has no j to
    ''' loop over.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetStavOdpovedType
        
        Private stavDatumField As DatumType1
        
        ''' <summary>
        ''' SestavaDatumCas uses the date-time type, while StavDatum uses the date-only type
        ''' DatumType1, so the two cannot be assigned to each other.
        ''' </summary>
        Private sestavaDatumCasField As DatumCasType1
        
        Private rozpocetStavField() As RozpocetStavType
        
        ''' <summary>
        ''' ZpracovaniHlaseniType is also the type of ZpracovaniVysledek in DavkaOdpovedType,
        ''' PreuctovaniSkutecnostiOdpovedType and PreuctovaniSkutecnostiVypisType, so one routine
        ''' can handle this member for all four classes.
        ''' </summary>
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
    
    ''' <summary>
    ''' A narrower counterpart of RozpocetCerpaniStavPozadavekType with one date and seven selection
    ''' arrays. Each of its members also appears, with the same name and type, in the wider class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpocetStavPozadavekType
        
        ''' <summary>
        ''' Same DavkaIdExterniType as the batch classes and as one of the two choices for
        ''' DavkaDotazType.Item, so one identifier instance can be assigned to any of these members.
        ''' </summary>
        Private davkaIdExterniField As DavkaIdExterniType
        
        Private stavDatumField As DatumType1
        
        Private mistoFinancniVyberField() As MistoFinancniVyberType
        
        Private zdrojVyberField() As ZdrojVyberType
        
        Private paragrafVyberField() As ParagrafVyberType
        
        Private polozkaRozpoctovaVyberField() As PolozkaRozpoctovaVyberType
        
        Private strukturaPrijmovaVydajovaVyberField() As StrukturaPrijmovaVydajovaVyberType
        
        Private edsSmvsAkceVyberField() As EdsSmvsAkceVyberType
        
        Private ucelVyberField() As UcelVyberType
        
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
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
        
        <System.Xml.Serialization.XmlElementAttribute("MistoFinancniVyber")>  _
        Public Property MistoFinancniVyber() As MistoFinancniVyberType()
            Get
                Return Me.mistoFinancniVyberField
            End Get
            Set
                Me.mistoFinancniVyberField = value
            End Set
        End Property
        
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
    End Class
    
    ''' <summary>
    ''' Three single values: an identifier, a status and a date-time. It is the Stav member of
    ''' DavkaOdpovedType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaZpracovaniStavType
        
        ''' <summary>
        ''' Typed as IdentifikatorGUIDType, which is also a type that DavkaDotazType.Item accepts. A
        ''' value read here can therefore be assigned to Item without conversion, and it is then
        ''' written as DavkaIdZpracovani.
        ''' </summary>
        Private davkaIdZpracovaniField As IdentifikatorGUIDType
        
        Private davkaStatusField As DavkaZpracovaniStatusType
        
        Private zpracovaniUkonceniPredpokladaneDatumCasField As DatumCasType1
        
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
        
        Public Property ZpracovaniUkonceniPredpokladaneDatumCas() As DatumCasType1
            Get
                Return Me.zpracovaniUkonceniPredpokladaneDatumCasField
            End Get
            Set
                Me.zpracovaniUkonceniPredpokladaneDatumCasField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no members and inherits all of its content from IdentifikatorType. Its XmlTypeAttribute
    ''' names a different namespace, the one ending in Types:v1, unlike the other classes shown.
    ''' Because it is a separate type, DavkaDotazType.Item can pick its element name by checking the
    ''' runtime type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>  _
    Public Class IdentifikatorGUIDType
        Inherits IdentifikatorType
    End Class
    
    ''' <summary>
    ''' Pairs a DavkaZpracovaniStavType with a ZpracovaniHlaseniType. Either member can be Nothing,
    ''' so check each before reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaOdpovedType
        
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
    
    ''' <summary>
    ''' Holds one choice member and one PriznakType flag. Item holds a single object, so at most one
    ''' of its two possible elements is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaDotazType
        
        ''' <summary>
        ''' Declared As Object. Under Option Strict On, reading it needs an explicit TypeOf check
        ''' and a DirectCast or CType to the concrete type.
        ''' </summary>
        Private itemField As Object
        
        Private seznamZpravPredaniOkamzitePriznakField As PriznakType
        
        ''' <summary>
        ''' XmlSerializer picks the element from the runtime type. Setting Item = New
        ''' IdentifikatorGUIDType() writes DavkaIdZpracovani, and a DavkaIdExterniType writes
        ''' DavkaIdExterni. When reading, the element found decides which type ends up in Item.
        ''' Assigning any other type still compiles, but serialization then fails with
        ''' InvalidOperationException.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DavkaIdExterni", GetType(DavkaIdExterniType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaIdZpracovani", GetType(IdentifikatorGUIDType))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same PriznakType as the Odesilatel and Prijemce members of
        ''' PreuctovaniSkutecnostiPolozkaType.
        ''' </summary>
        Public Property SeznamZpravPredaniOkamzitePriznak() As PriznakType
            Get
                Return Me.seznamZpravPredaniOkamzitePriznakField
            End Get
            Set
                Me.seznamZpravPredaniOkamzitePriznakField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds only a repeatable Polozka list of numbered result items. The element name Polozka also
    ''' appears in DavkaPreuctovaniSkutecnostiType and PreuctovaniSkutecnostiType with different
    ''' item types. XmlSerializer resolves it through the containing class, so the names do not
    ''' clash.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaPreuctovaniSkutecnostiVysledekType
        
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiVysledekType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One numbered result item: a Cislo attribute and a nested PreuctovaniSkutecnostiOdpovedType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaPolozkaPreuctovaniSkutecnostiVysledekType
        
        Private preuctovaniSkutecnostiVysledekField As PreuctovaniSkutecnostiOdpovedType
        
        Private cisloField As String
        
        Public Property PreuctovaniSkutecnostiVysledek() As PreuctovaniSkutecnostiOdpovedType
            Get
                Return Me.preuctovaniSkutecnostiVysledekField
            End Get
            Set
                Me.preuctovaniSkutecnostiVysledekField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a Cislo attribute on the Polozka element, not as a child element. The value
        ''' is a String, so nothing here checks the range. The schema type positiveInteger allows
        ''' "1", "2" and so on, but "0", "-3" or "abc" would not match it. Nothing leaves the
        ''' attribute out.
        ''' </summary>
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
    
    ''' <summary>
    ''' Pairs a single identification object with a ZpracovaniHlaseniType. Either can be Nothing
    ''' after reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiOdpovedType
        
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
    
    ''' <summary>
    ''' Wraps a single DokladCislo. Its type, PreuctovaniSkutecnostiDokladCisloType, is also the
    ''' type of PreuctovaniSkutecnostiStavType.DokladCislo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiIdentifikaceType
        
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
    
    ''' <summary>
    ''' One numbered item of DavkaPreuctovaniSkutecnostiType. It has the same shape as
    ''' DavkaPolozkaPreuctovaniSkutecnostiVysledekType, a Cislo attribute plus one nested object,
    ''' but holds a PreuctovaniSkutecnostiType instead of a result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaPolozkaPreuctovaniSkutecnostiType
        
        Private preuctovaniSkutecnostiField As PreuctovaniSkutecnostiType
        
        Private cisloField As String
        
        Public Property PreuctovaniSkutecnosti() As PreuctovaniSkutecnostiType
            Get
                Return Me.preuctovaniSkutecnostiField
            End Get
            Set
                Me.preuctovaniSkutecnostiField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same attribute mapping and positiveInteger schema type as the Cislo of the result item.
        ''' The value "1" is written as Cislo="1". The String type does not stop a caller from
        ''' storing a value the schema rejects.
        ''' </summary>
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
    
    ''' <summary>
    ''' One record with five single-valued members and a repeatable list of line entries, held by
    ''' DavkaPolozkaPreuctovaniSkutecnostiType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiType
        
        Private druhField As PreuctovaniSkutecnostiDruhType
        
        ''' <summary>
        ''' Same type as PreuctovaniSkutecnostiDotazType.IdentifikatorExterni, so a value kept from
        ''' here can be assigned there directly.
        ''' </summary>
        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType
        
        Private poznamkaField As Poznamka1Type
        
        ''' <summary>
        ''' DatumOd and Datum share DatumType1. As with the other same-typed pairs, only the
        ''' property name distinguishes them.
        ''' </summary>
        Private datumOdField As DatumType1
        
        Private datumField As DatumType1
        
        ''' <summary>
        ''' One Polozka element per PreuctovaniSkutecnostiPolozkaType entry, in index order. Nothing
        ''' or an empty array writes none.
        ''' </summary>
        Private polozkaField() As PreuctovaniSkutecnostiPolozkaType
        
        Public Property Druh() As PreuctovaniSkutecnostiDruhType
            Get
                Return Me.druhField
            End Get
            Set
                Me.druhField = value
            End Set
        End Property
        
        Public Property IdentifikatorExterni() As PreuctovaniSkutecnostiIdentifikatorExterniType
            Get
                Return Me.identifikatorExterniField
            End Get
            Set
                Me.identifikatorExterniField = value
            End Set
        End Property
        
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        Public Property DatumOd() As DatumType1
            Get
                Return Me.datumOdField
            End Get
            Set
                Me.datumOdField = value
            End Set
        End Property
        
        Public Property Datum() As DatumType1
            Get
                Return Me.datumField
            End Get
            Set
                Me.datumField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As PreuctovaniSkutecnostiPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A single line entry with seventeen single-valued members and no arrays. Each member is
    ''' written as its own element named after the property, in declaration order, and any member
    ''' left as Nothing stays unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiPolozkaType
        
        Private cisloField As PreuctovaniSkutecnostiPolozkaCisloType
        
        ''' <summary>
        ''' Odesilatel and Prijemce share PriznakType, so swapping the two compiles. It changes
        ''' which element carries each flag.
        ''' </summary>
        Private odesilatelField As PriznakType
        
        Private prijemceField As PriznakType
        
        ''' <summary>
        ''' Uses the same CastkaType as the three amounts in RozpocetStavType.
        ''' </summary>
        Private castkaField As CastkaType
        
        Private textField As PreuctovaniSkutecnostiPolozkaTextType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce comes before StrukturaPrijmovaVydajova here, the reverse of
        ''' RozpocetStavType. Keep this order, because the XML output follows it.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        ''' <summary>
        ''' JednotkaZaznamova1Type, JednotkaUzemni1Type and ZnakUcelovy1Type differ from the element
        ''' types of the similarly named selection arrays in RozpocetCerpaniStavPozadavekType.
        ''' Values cannot be moved between them without conversion.
        ''' </summary>
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private rezervacePolozkaCisloField As RezervacePolozkaCisloType
        
        Public Property Cislo() As PreuctovaniSkutecnostiPolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        Public Property Odesilatel() As PriznakType
            Get
                Return Me.odesilatelField
            End Get
            Set
                Me.odesilatelField = value
            End Set
        End Property
        
        Public Property Prijemce() As PriznakType
            Get
                Return Me.prijemceField
            End Get
            Set
                Me.prijemceField = value
            End Set
        End Property
        
        Public Property Castka() As CastkaType
            Get
                Return Me.castkaField
            End Get
            Set
                Me.castkaField = value
            End Set
        End Property
        
        Public Property Text() As PreuctovaniSkutecnostiPolozkaTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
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
        
        Public Property EdsSmvsAkce() As EdsSmvsAkce1Type
            Get
                Return Me.edsSmvsAkceField
            End Get
            Set
                Me.edsSmvsAkceField = value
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
        
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        Public Property RezervacePolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.rezervacePolozkaCisloField
            End Get
            Set
                Me.rezervacePolozkaCisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Outer batch: one DavkaIdExterni plus numbered items. A full path to one line amount reads
    ''' batch.Polozka(0).PreuctovaniSkutecnosti.Polozka(2).Castka, and every step can be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DavkaPreuctovaniSkutecnostiType
        
        Private davkaIdExterniField As DavkaIdExterniType
        
        ''' <summary>
        ''' Item numbering lives in each item's Cislo attribute, not in the array index. Entry 0 can
        ''' carry Cislo="1", and keeping the two in step is left to the caller.
        ''' </summary>
        Private polozkaField() As DavkaPolozkaPreuctovaniSkutecnostiType
        
        Public Property DavkaIdExterni() As DavkaIdExterniType
            Get
                Return Me.davkaIdExterniField
            End Get
            Set
                Me.davkaIdExterniField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As DavkaPolozkaPreuctovaniSkutecnostiType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One status row with a processing state, a document number of the same type as
    ''' PreuctovaniSkutecnostiIdentifikaceType.DokladCislo, and a date-time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiStavType
        
        Private zpracovaniStavField As ZpracovaniStavType
        
        Private dokladCisloField As PreuctovaniSkutecnostiDokladCisloType
        
        Private zalozeniDatumCasField As DatumCasType1
        
        Public Property ZpracovaniStav() As ZpracovaniStavType
            Get
                Return Me.zpracovaniStavField
            End Get
            Set
                Me.zpracovaniStavField = value
            End Set
        End Property
        
        Public Property DokladCislo() As PreuctovaniSkutecnostiDokladCisloType
            Get
                Return Me.dokladCisloField
            End Get
            Set
                Me.dokladCisloField = value
            End Set
        End Property
        
        Public Property ZalozeniDatumCas() As DatumCasType1
            Get
                Return Me.zalozeniDatumCasField
            End Get
            Set
                Me.zalozeniDatumCasField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a repeatable PreuctovaniSkutecnostiStav list plus a ZpracovaniHlaseniType. Check the
    ''' list for Nothing before looping over it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiVypisType
        
        Private preuctovaniSkutecnostiStavField() As PreuctovaniSkutecnostiStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        <System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiStav")>  _
        Public Property PreuctovaniSkutecnostiStav() As PreuctovaniSkutecnostiStavType()
            Get
                Return Me.preuctovaniSkutecnostiStavField
            End Get
            Set
                Me.preuctovaniSkutecnostiStavField = value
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
    ''' Two single values: an identifier of the same type as
    ''' PreuctovaniSkutecnostiType.IdentifikatorExterni and a MistoFinancniType. Either is left out
    ''' of the XML when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class PreuctovaniSkutecnostiDotazType
        
        Private identifikatorExterniField As PreuctovaniSkutecnostiIdentifikatorExterniType
        
        Private mistoFinancniField As MistoFinancniType
        
        Public Property IdentifikatorExterni() As PreuctovaniSkutecnostiIdentifikatorExterniType
            Get
                Return Me.identifikatorExterniField
            End Get
            Set
                Me.identifikatorExterniField = value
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
    End Class
    

End Namespace
