' Defines plain data classes that XmlSerializer maps to and from XML elements in one schema
' namespace set on every class; each class keeps private fields behind public read/write
' properties with no logic in them. Larger classes nest smaller ones: RezervaceVypisType wraps a
' RezervaceDokladType, RezervaceZmenaType holds an array of RezervaceZmenaPolozkaType, which in
' turn nests RezervacePolozkaUzavreniType and RezervaceViceletaIdentifikaceZmenaType, and the two
' answer classes wrap RezervaceIdentifikaceType and DokladRozpoctovyStavType. Four classes pair
' their payload with a ZpracovaniHlaseniType member named ZpracovaniVysledek.
' RezervaceZmenaPolozkaType and RezervaceZmenaType pre-create most members while the other classes
' leave them Nothing, which changes both what gets written and what a reader sees after
' deserializing.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceDokladType
        
        ''' <summary>
        ''' Every field of this class starts as Nothing, and the serializer omits the element of a
        ''' member left as Nothing, so a freshly constructed instance writes only its own enclosing
        ''' element; assign just the members a message needs.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        ''' <summary>
        ''' UzavreniPriznak, KontrolaRidiciPriznak and RezervaceInkasniPriznak all use PriznakType
        ''' but are separate fields, each written under its own property name, so setting one leaves
        ''' the other two untouched.
        ''' </summary>
        Private uzavreniPriznakField As PriznakType
        
        ''' <summary>
        ''' Typed DokladPuvodniCislo1Type here, while RezervaceZmenaType declares its member of the
        ''' same name as DokladPuvodniCisloType; code that copies values between the two classes has
        ''' to bridge those two types and cannot rely on a plain property-to-property assignment
        ''' being accepted.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        ''' <summary>
        ''' Poznamka1Type and, below, Popis1Type differ from the PoznamkaType and _PopisType used by
        ''' RezervaceZmenaType, so the same element names carry different types in the two classes.
        ''' </summary>
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        ''' <summary>
        ''' Uses ZakazkaVerejnaCisloEvidencni1Type; RezervaceZmenaType uses
        ''' ZakazkaVerejnaCisloEvidencniType for the member of the same name.
        ''' </summary>
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        ''' <summary>
        ''' These three members, which are listed one after another, are independent fields; the
        ''' class keeps no rule tying them to each other or to RezervaceInkasniPriznak, so any such
        ''' pairing has to be kept by the code that fills them.
        ''' </summary>
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        ''' <summary>
        ''' SymbolVariabilni1Type and SymbolSpecificky1Type here pair with SymbolVariabilniType and
        ''' SymbolSpecifickyType in RezervaceZmenaType.
        ''' </summary>
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' Starts as Nothing like the other fields; no Polozka elements are written until an array
        ''' is assigned.
        ''' </summary>
        Private polozkaField() As RezervaceDokladPolozkaType
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                ' Returns the stored field directly with no lazy creation, so reading any member
                ' that was never set yields Nothing, unlike RezervaceZmenaType, whose getters
                ' return pre-created objects.
                Return Me.rezervaceCisloField
            End Get
            Set
                ' Stores the value without any check; assigning Nothing removes this member's
                ' element from later output rather than writing an empty one.
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceTyp() As RezervaceTypType
            Get
                Return Me.rezervaceTypField
            End Get
            Set
                Me.rezervaceTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceDruh() As RezervaceDruhType
            Get
                Return Me.rezervaceDruhField
            End Get
            Set
                Me.rezervaceDruhField = value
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
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetAktualizaceDatum() As RozpocetAktualizaceDatumType
            Get
                ' The debugger steps over accessors like this one because of the
                ' DebuggerStepThrough attribute on the class, so stepping into a property read
                ' lands in the caller's next line instead.
                Return Me.rozpocetAktualizaceDatumField
            End Get
            Set
                Me.rozpocetAktualizaceDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Popis() As Popis1Type
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencni1Type
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetBankovniInkasovanyCislo() As UcetBankovniInkasovanyCisloType
            Get
                Return Me.ucetBankovniInkasovanyCisloField
            End Get
            Set
                Me.ucetBankovniInkasovanyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolVariabilni() As SymbolVariabilni1Type
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                Me.symbolVariabilniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolSpecificky() As SymbolSpecificky1Type
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervaceDokladPolozkaType()
            Get
                ' XmlElementAttribute("Polozka") makes the array serialize as repeated Polozka
                ' elements placed directly inside this element with no wrapper; for example an
                ' array of three entries writes three sibling Polozka elements, and a Nothing
                ' array writes none.
                Return Me.polozkaField
            End Get
            Set
                ' Keeps the caller's array itself; since arrays are reference objects, changing an
                ' entry through the array the caller still holds, or through the one the getter
                ' returns, changes this document's data as well.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceVypisType
        
        ''' <summary>
        ''' Carries a whole RezervaceDokladType, written as a RezervaceDoklad child element holding
        ''' that object's own members, with the same omit-when-Nothing behaviour described there.
        ''' </summary>
        Private rezervaceDokladField As RezervaceDokladType
        
        ''' <summary>
        ''' Starts as Nothing, in which case no SeznamRezervaceStav element is written at all.
        ''' </summary>
        Private seznamRezervaceStavField() As RezervaceStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceDoklad() As RezervaceDokladType
            Get
                Return Me.rezervaceDokladField
            End Get
            Set
                Me.rezervaceDokladField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("RezervaceStav", IsNullable:=false)>  _
        Public Property SeznamRezervaceStav() As RezervaceStavType()
            Get
                ' XmlArrayItemAttribute makes this array serialize as one SeznamRezervaceStav
                ' wrapper element containing a RezervaceStav element per entry, unlike the flat
                ' Polozka arrays; IsNullable false means a Nothing entry is not written as an
                ' xsi:nil element.
                Return Me.seznamRezervaceStavField
            End Get
            Set
                Me.seznamRezervaceStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' ZpracovaniVysledek appears with this same type in four classes of this namespace
                ' (RezervaceVypisType, RezervaceZmenaOdpovedType, RezervaceOdpovedType and
                ' RozpoctoveOpatreniOdpovedType), so code reading a processing result can treat
                ' them alike.
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceDotazType
        
        ''' <summary>
        ''' A single array holds a mix of three element kinds; the array order is the order the
        ''' elements are written and read.
        ''' </summary>
        Private itemsField() As TextType
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("MistoFinancni", GetType(MistoFinancniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceCislo", GetType(RezervaceCislo1Type))>  _
        Public Property Items() As TextType()
            Get
                ' The three XmlElementAttribute entries map element name to runtime type: an item
                ' created as MistoFinancniType is written as a MistoFinancni element, and reading
                ' a RezervaceCislo element yields a RezervaceCislo1Type item. Callers find a given
                ' kind by testing each item with TypeOf ... Is, and every item must have one of
                ' the three listed types.
                Return Me.itemsField
            End Get
            Set
                ' Replaces the whole array; mixing kinds in any order is allowed, e.g. one
                ' RezervaceCislo1Type followed by two MistoFinancniType items writes one
                ' RezervaceCislo and two MistoFinancni elements in that order.
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceZmenaOdpovedType
        
        ''' <summary>
        ''' A PriznakType flag sent back together with the processing result; both start as Nothing
        ''' and are only present when the responder filled them.
        ''' </summary>
        Private rezervaceAktualizovanaPriznakField As PriznakType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceAktualizovanaPriznak() As PriznakType
            Get
                ' Returns Nothing when the incoming XML had no RezervaceAktualizovanaPriznak
                ' element, so readers must check before using it.
                Return Me.rezervaceAktualizovanaPriznakField
            End Get
            Set
                Me.rezervaceAktualizovanaPriznakField = value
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceViceletaIdentifikaceZmenaType
        
        ''' <summary>
        ''' Uses RezervaceCisloType, not the RezervaceCislo1Type used by RezervaceDokladType,
        ''' RezervaceZmenaType and RezervaceIdentifikaceType, even though the idea of a number looks
        ''' similar.
        ''' </summary>
        Private cisloField As RezervaceCisloType
        
        ''' <summary>
        ''' Together with Cislo this pairs a number with an item number; both start as Nothing, so a
        ''' new instance serializes to an empty element.
        ''' </summary>
        Private polozkaCisloField As RezervacePolozkaCisloType
        
        '''<remarks/>
        Public Property Cislo() As RezervaceCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervacePolozkaUzavreniType
        
        ''' <summary>
        ''' Priznak and CerpaniCastka are independent; nothing here requires CerpaniCastka to be set
        ''' when Priznak is, or the reverse.
        ''' </summary>
        Private priznakField As PriznakType
        
        ''' <summary>
        ''' Left as Nothing by default, which matters because RezervaceZmenaPolozkaType creates this
        ''' class with New: its default Uzavreni therefore writes an empty Uzavreni element with
        ''' neither child.
        ''' </summary>
        Private cerpaniCastkaField As CastkaType
        
        '''<remarks/>
        Public Property Priznak() As PriznakType
            Get
                Return Me.priznakField
            End Get
            Set
                Me.priznakField = value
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceZmenaPolozkaType
        
        ''' <summary>
        ''' Every field here is created with New when the object is built, so getters return a
        ''' usable object at once and callers can set nested values without creating parents first.
        ''' The serializer also runs this constructor before reading, so a member whose element is
        ''' missing from incoming XML still holds this default object instead of Nothing, and a
        ''' Nothing check cannot detect absence.
        ''' </summary>
        Private cisloField As New RezervacePolozkaCisloType()
        
        ''' <summary>
        ''' Default is a RezervacePolozkaUzavreniType whose own Priznak and CerpaniCastka are
        ''' Nothing, so an untouched item writes an empty Uzavreni element; set this member to
        ''' Nothing to leave the element out entirely.
        ''' </summary>
        Private uzavreniField As New RezervacePolozkaUzavreniType()
        
        ''' <summary>
        ''' Default is a RezervaceViceletaIdentifikaceZmenaType with Cislo and PolozkaCislo both
        ''' Nothing, which serializes as an empty ReferenceRezervaceViceleta element unless the
        ''' caller fills it or sets it to Nothing.
        ''' </summary>
        Private referenceRezervaceViceletaField As New RezervaceViceletaIdentifikaceZmenaType()
        
        Private splatnostDatumField As New SplatnostDatumType()
        
        Private castkaField As New CastkaType()
        
        Private textField As New RezervacePolozkaTextType()
        
        Private mistoFinancniField As New MistoFinancniType()
        
        Private zdrojField As New ZdrojType()
        
        Private paragrafField As New ParagrafType()
        
        Private polozkaRozpoctovaField As New PolozkaRozpoctovaType()
        
        Private edsSmvsAkceField As New EdsSmvsAkceType()
        
        Private strukturaPrijmovaVydajovaField As New StrukturaPrijmovaVydajovaType()
        
        Private ucelField As New UcelType()
        
        Private jednotkaZaznamovaField As New JednotkaZaznamovaType()
        
        Private jednotkaUzemniField As New JednotkaUzemniType()
        
        ''' <summary>
        ''' Field type _ZnakUcelovyType keeps its leading underscore; the element name still comes
        ''' from the property ZnakUcelovy.
        ''' </summary>
        Private znakUcelovyField As New _ZnakUcelovyType()
        
        '''<remarks/>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                ' Accepts Nothing, which replaces the pre-created object; after that the getter
                ' returns Nothing, so later code that assumed a default instance must check for
                ' it.
                Me.cisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Uzavreni() As RezervacePolozkaUzavreniType
            Get
                ' Returns the stored RezervacePolozkaUzavreniType instance itself, so setting
                ' Uzavreni.Priznak through this getter changes this item directly with no need to
                ' assign Uzavreni back.
                Return Me.uzavreniField
            End Get
            Set
                Me.uzavreniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceZmenaType
            Get
                ' Same sharing applies here: the returned RezervaceViceletaIdentifikaceZmenaType
                ' is the one held by this item, and two items given the same instance would share
                ' every later change.
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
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
        Public Property Text() As RezervacePolozkaTextType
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
        Public Property EdsSmvsAkce() As EdsSmvsAkceType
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
        Public Property Ucel() As UcelType
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaZaznamova() As JednotkaZaznamovaType
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property JednotkaUzemni() As JednotkaUzemniType
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZnakUcelovy() As _ZnakUcelovyType
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceZmenaType
        
        ''' <summary>
        ''' As in RezervaceZmenaPolozkaType, almost every member is created with New, so a new
        ''' change document writes all these elements by default and a deserialized one never shows
        ''' Nothing for a missing element; only polozkaField starts as Nothing.
        ''' </summary>
        Private rezervaceCisloField As New RezervaceCislo1Type()
        
        ''' <summary>
        ''' Each of the three PriznakType fields gets its own New instance, so changing
        ''' RezervaceUzavreniPriznak does not alter KontrolaRidiciPriznak or
        ''' RezervaceInkasniPriznak.
        ''' </summary>
        Private rezervaceUzavreniPriznakField As New PriznakType()
        
        ''' <summary>
        ''' DokladPuvodniCisloType here, against DokladPuvodniCislo1Type in RezervaceDokladType; the
        ''' same split holds for Poznamka, Popis, ZakazkaVerejnaCisloEvidencni, SymbolVariabilni and
        ''' SymbolSpecificky below.
        ''' </summary>
        Private dokladPuvodniCisloField As New DokladPuvodniCisloType()
        
        Private poznamkaField As New PoznamkaType()
        
        Private popisField As New _PopisType()
        
        Private zakazkaVerejnaCisloEvidencniField As New ZakazkaVerejnaCisloEvidencniType()
        
        Private kontrolaRidiciPriznakField As New PriznakType()
        
        Private rezervaceInkasniPriznakField As New PriznakType()
        
        Private ucetBankovniInkasovanyCisloField As New UcetBankovniInkasovanyCisloType()
        
        Private organizaceInkasujiciUcetBankovniCisloField As New OrganizaceInkasujiciUcetBankovniCisloType()
        
        Private organizaceInkasujiciUcetBankaKodField As New OrganizaceInkasujiciUcetBankaKodType()
        
        Private symbolVariabilniField As New SymbolVariabilniType()
        
        Private symbolSpecifickyField As New SymbolSpecifickyType()
        
        ''' <summary>
        ''' Not pre-created, unlike the fields above: a change document has no Polozka elements
        ''' until the caller assigns an array of RezervaceZmenaPolozkaType.
        ''' </summary>
        Private polozkaField() As RezervaceZmenaPolozkaType
        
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
        Public Property RezervaceUzavreniPriznak() As PriznakType
            Get
                ' RezervaceUzavreniPriznak is the element name here, whereas RezervaceDokladType
                ' calls its PriznakType member UzavreniPriznak.
                Return Me.rezervaceUzavreniPriznakField
            End Get
            Set
                Me.rezervaceUzavreniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCisloType
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Poznamka() As PoznamkaType
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Popis() As _PopisType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencniType
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UcetBankovniInkasovanyCislo() As UcetBankovniInkasovanyCisloType
            Get
                Return Me.ucetBankovniInkasovanyCisloField
            End Get
            Set
                Me.ucetBankovniInkasovanyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolVariabilni() As SymbolVariabilniType
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                Me.symbolVariabilniField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SymbolSpecificky() As SymbolSpecifickyType
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervaceZmenaPolozkaType()
            Get
                ' Written as repeated Polozka elements with no wrapper, each one carrying all the
                ' pre-created members of RezervaceZmenaPolozkaType unless the caller set them to
                ' Nothing; e.g. two items each write a full set of child elements.
                Return Me.polozkaField
            End Get
            Set
                ' The array is kept as given, so entries changed later through the caller's
                ' reference change what is serialized.
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceIdentifikaceType
        
        ''' <summary>
        ''' The only member, left Nothing by default; a new instance writes an empty
        ''' RezervaceIdentifikace element when nested in RezervaceOdpovedType.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceOdpovedType
        
        ''' <summary>
        ''' Both members start as Nothing; after reading, RezervaceIdentifikace and
        ''' ZpracovaniVysledek are set only if their elements were present, so each may be missing
        ''' independently.
        ''' </summary>
        Private rezervaceIdentifikaceField As RezervaceIdentifikaceType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceIdentifikace() As RezervaceIdentifikaceType
            Get
                Return Me.rezervaceIdentifikaceField
            End Get
            Set
                Me.rezervaceIdentifikaceField = value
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DokladRozpoctovyType
        
        ''' <summary>
        ''' Every field starts as Nothing, so only members the caller assigns are written.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        ''' <summary>
        ''' Two members share RozpoctoveOpatreniCisloType and differ only by element name, so the
        ''' compiler cannot catch values put into the wrong one.
        ''' </summary>
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Private rozpoctoveOpatreniCisloKapitolaField As RozpoctoveOpatreniCisloType
        
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        ''' <summary>
        ''' DokladPuvodniDatum and DokladDatum both use DokladDatumType; as with the two numbers
        ''' above, only the property name tells them apart in the XML.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType
        
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        Private operaceTypField As OperaceTypType
        
        ''' <summary>
        ''' CisloJednaciOrganizacniSlozkaStatu and CisloJednaciKapitola share CisloJednaciType,
        ''' while the matching Pracovnik members below use two distinct types.
        ''' </summary>
        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType
        
        Private cisloJednaciKapitolaField As CisloJednaciType
        
        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType
        
        Private pracovnikKapitolaField As PracovnikKapitolaType
        
        Private dokladTextField As DokladTextType
        
        Private textDoprovodnyField As TextDoprovodnyType
        
        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType
        
        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType
        
        Private dokladOpravnyCisloField As DokladOpravnyCisloType
        
        ''' <summary>
        ''' Flat array of RozpoctoveOpatreniPolozkaType written as repeated Polozka elements, the
        ''' same layout as the Polozka arrays of the reservation classes but with a different item
        ''' type.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType
        
        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpoctoveOpatreniCisloKapitola() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloKapitolaField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set
                Me.dokladPuvodniDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set
                Me.dokladStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set
                Me.dokladDruhField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set
                Me.pracovnikKapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set
                Me.dokladTextField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set
                Me.textDoprovodnyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set
                Me.dokladOpravnyCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                ' Returns the stored array, so editing entries through it changes this document
                ' without a new assignment.
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class DokladRozpoctovyStavType
        
        ''' <summary>
        ''' All seven members also exist in DokladRozpoctovyType under the same names and types, so
        ''' a value can be copied across one property at a time, e.g. stav.Kapitola =
        ''' doklad.Kapitola.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        ''' <summary>
        ''' Declared last here but fourth in DokladRozpoctovyType; the serializer follows member
        ''' order, so the two classes write this element in different positions.
        ''' </summary>
        Private rozpoctoveOpatreniCisloKapitolaField As RozpoctoveOpatreniCisloType
        
        '''<remarks/>
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set
                Me.dokladStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set
                Me.dokladDruhField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpoctoveOpatreniCisloKapitola() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloKapitolaField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloKapitolaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniOdpovedType
        
        ''' <summary>
        ''' Starts as Nothing and stays so after reading when the answer carries only a processing
        ''' result without a status element.
        ''' </summary>
        Private dokladRozpoctovyStavField As DokladRozpoctovyStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property DokladRozpoctovyStav() As DokladRozpoctovyStavType
            Get
                Return Me.dokladRozpoctovyStavField
            End Get
            Set
                Me.dokladRozpoctovyStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                ' Same ZpracovaniHlaseniType result member as the other answer classes, Nothing
                ' unless its element was present.
                Return Me.zpracovaniVysledekField
            End Get
            Set
                ' Stores the value without checks; assigning Nothing drops the ZpracovaniVysledek
                ' element from later output.
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
