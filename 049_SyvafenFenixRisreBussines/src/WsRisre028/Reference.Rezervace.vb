' Defines plain data classes that XmlSerializer maps to and from XML types in one schema
' namespace, with no behaviour beyond field-backed properties. The classes nest by property type,
' so one serializer call reads or writes a whole tree. RezervaceVypisType holds a
' RezervaceDokladType, and that class holds an array of RezervaceDokladPolozkaType items.
' RezervaceZmenaType holds an array of RezervaceZmenaPolozkaType items, and RezervaceOdpovedType
' wraps a RezervaceIdentifikaceType. Element names come from property names unless an attribute
' overrides them, so renaming a property changes the XML. Classes whose names differ only by a
' trailing 1 are distinct types and are not interchangeable.
Option Strict Off
Option Explicit On

Imports System

Namespace WsRisre028
    
    ''' <summary>
    ''' Every class in this file repeats this attribute set. XmlType places the class in the schema
    ''' namespace, and the serializer matches elements by that namespace, so a changed string on one
    ''' class stops it from reading its own elements. Serializable permits runtime serialization.
    ''' DebuggerStepThrough makes the debugger step over the accessors. DesignerCategory("code")
    ''' keeps Visual Studio in code view. No class declares a constructor, so XmlSerializer creates
    ''' instances through the implicit public parameterless one. Adding only parameterized
    ''' constructors would break reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceStavType
        
        ''' <summary>
        ''' Uses RezervaceCislo1Type, the same type as RezervaceDokladType.RezervaceCislo,
        ''' RezervaceZmenaType.RezervaceCislo and RezervaceIdentifikaceType.RezervaceCislo, so a
        ''' value taken from any of them can be assigned here directly.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' RozpocetAktualizaceDatumType is shared only with RezervaceDokladType. RezervaceZmenaType
        ''' has no member of this type.
        ''' </summary>
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        ''' <summary>
        ''' DatumCasType1 appears in no other class here. It is written as a ZalozeniDatumCas
        ''' element because no attribute renames it.
        ''' </summary>
        Private zalozeniDatumCasField As DatumCasType1
        
        ''' <summary>
        ''' Like every accessor in this file, the getter and setter simply pass the field through,
        ''' with no null check or validation. Assigning Nothing drops the element from the next
        ''' serialized output.
        ''' </summary>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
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
    ''' Item type of RezervaceDokladType.Polozka. Its fields and their types match
    ''' RezervacePolozkaType exactly, plus UzavreniPriznak and CerpaniCastka. This means a
    ''' RezervacePolozkaType can be copied into it field by field with plain assignments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDokladPolozkaType
        
        ''' <summary>
        ''' RezervacePolozkaCisloType is the one item-number type shared by all three item classes
        ''' and by both identification classes. Item numbers therefore copy between all of them
        ''' without conversion.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Holds a RezervaceCislo1Type plus an item number. Change items use the separate
        ''' RezervaceViceletaIdentifikaceZmenaType instead, so this value cannot be assigned there
        ''' as a whole.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        ''' <summary>
        ''' In change messages this flag is not a field of the item. It sits inside
        ''' RezervaceZmenaPolozkaType.Uzavreni, next to the CerpaniCastka amount.
        ''' </summary>
        Private uzavreniPriznakField As PriznakType
        
        Private splatnostDatumField As SplatnostDatumType
        
        ''' <summary>
        ''' Castka and CerpaniCastka are both CastkaType, so the compiler cannot catch a swap.
        ''' Swapped values would be written under each other's element names.
        ''' </summary>
        Private castkaField As CastkaType
        
        Private cerpaniCastkaField As CastkaType
        
        ''' <summary>
        ''' Uses the 1-suffixed text type. RezervaceZmenaPolozkaType.Text uses
        ''' RezervacePolozkaTextType, so copying text into a change item needs a conversion.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce1Type, Ucel1Type, JednotkaZaznamova1Type, JednotkaUzemni1Type and
        ''' ZnakUcelovy1Type below all have unsuffixed counterparts in RezervaceZmenaPolozkaType.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        ''' <summary>
        ''' StrukturaPrijmovaVydajovaType has no suffixed variant and is used unchanged by all three
        ''' item classes.
        ''' </summary>
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' Written as a Cislo child of each Polozka element. This is the same element name the
        ''' change item uses for its own number.
        ''' </summary>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this to Nothing omits the whole reference element. Setting only one of its two
        ''' members writes a partial reference, because nothing here checks that both are filled.
        ''' </summary>
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        Public Property UzavreniPriznak() As PriznakType
            Get
                Return Me.uzavreniPriznakField
            End Get
            Set
                Me.uzavreniPriznakField = value
            End Set
        End Property
        
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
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
        
        Public Property CerpaniCastka() As CastkaType
            Get
                Return Me.cerpaniCastkaField
            End Get
            Set
                Me.cerpaniCastkaField = value
            End Set
        End Property
        
        Public Property Text() As RezervacePolozkaText1Type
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
    End Class
    
    ''' <summary>
    ''' Two-part key that pairs a RezervaceCislo1Type with a RezervacePolozkaCisloType. It is used
    ''' by RezervaceDokladPolozkaType and RezervacePolozkaType, and its members serialize as Cislo
    ''' and PolozkaCislo children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceType
        
        Private cisloField As RezervaceCislo1Type
        
        Private polozkaCisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' The element name is Cislo, even though the type matches the RezervaceCislo members
        ''' elsewhere. The XML name follows the property, not the type.
        ''' </summary>
        Public Property Cislo() As RezervaceCislo1Type
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        Public Property PolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Header of a document with its items in Polozka. It carries RezervaceTyp, RezervaceDruh and
    ''' RozpocetAktualizaceDatum, which RezervaceZmenaType lacks, so those values cannot be
    ''' expressed through the change class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDokladType
        
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' RezervaceTypType and RezervaceDruhType are used only in this class.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        ''' <summary>
        ''' Serialized as UzavreniPriznak. The change header uses the different element name
        ''' RezervaceUzavreniPriznak for its PriznakType flag.
        ''' </summary>
        Private uzavreniPriznakField As PriznakType
        
        ''' <summary>
        ''' Uses DokladPuvodniCislo1Type, which is also one of the item types accepted by
        ''' RezervaceDotazType.Items. The change header uses DokladPuvodniCisloType instead.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        ''' <summary>
        ''' Poznamka1Type, Popis1Type and ZakazkaVerejnaCisloEvidencni1Type each have an unsuffixed
        ''' counterpart in RezervaceZmenaType, so copying them into a change needs a conversion.
        ''' </summary>
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        ''' <summary>
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak share PriznakType with
        ''' UzavreniPriznak. Assigning the wrong flag compiles and serializes under the wrong name.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        ''' <summary>
        ''' The three bank-related types from here down to OrganizaceInkasujiciUcetBankaKodType are
        ''' the same classes used in RezervaceZmenaType, so these values copy across directly.
        ''' </summary>
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        ''' <summary>
        ''' SymbolVariabilni1Type and SymbolSpecificky1Type differ from the unsuffixed symbol types
        ''' in RezervaceZmenaType.
        ''' </summary>
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' Backing array for Polozka. Its elements are written in array order.
        ''' </summary>
        Private polozkaField() As RezervaceDokladPolozkaType
        
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        Public Property RezervaceTyp() As RezervaceTypType
            Get
                Return Me.rezervaceTypField
            End Get
            Set
                Me.rezervaceTypField = value
            End Set
        End Property
        
        Public Property RezervaceDruh() As RezervaceDruhType
            Get
                Return Me.rezervaceDruhField
            End Get
            Set
                Me.rezervaceDruhField = value
            End Set
        End Property
        
        Public Property UzavreniPriznak() As PriznakType
            Get
                Return Me.uzavreniPriznakField
            End Get
            Set
                Me.uzavreniPriznakField = value
            End Set
        End Property
        
        Public Property DokladPuvodniCislo() As DokladPuvodniCislo1Type
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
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
        
        Public Property Poznamka() As Poznamka1Type
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        Public Property Popis() As Popis1Type
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencni1Type
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property
        
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property
        
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property
        
        Public Property UcetBankovniInkasovanyCislo() As UcetBankovniInkasovanyCisloType
            Get
                Return Me.ucetBankovniInkasovanyCisloField
            End Get
            Set
                Me.ucetBankovniInkasovanyCisloField = value
            End Set
        End Property
        
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property
        
        Public Property SymbolVariabilni() As SymbolVariabilni1Type
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                Me.symbolVariabilniField = value
            End Set
        End Property
        
        Public Property SymbolSpecificky() As SymbolSpecificky1Type
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No wrapper element is used, so each array entry becomes its own Polozka element directly
        ''' inside the document. An array of three items writes three consecutive Polozka elements,
        ''' and Nothing writes none. The setter keeps the caller's array object, so later edits to
        ''' that array show up in the next serialization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervaceDokladPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines a full document, its list of RezervaceStavType entries and a ZpracovaniHlaseniType
    ''' result. The same result type also appears in RezervaceOdpovedType and
    ''' RezervaceZmenaOdpovedType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceVypisType
        
        ''' <summary>
        ''' The nested document serializes with its whole tree, including its flattened Polozka
        ''' items.
        ''' </summary>
        Private rezervaceDokladField As RezervaceDokladType
        
        Private seznamRezervaceStavField() As RezervaceStavType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property RezervaceDoklad() As RezervaceDokladType
            Get
                Return Me.rezervaceDokladField
            End Get
            Set
                Me.rezervaceDokladField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike Polozka, this array is written inside a SeznamRezervaceStav wrapper with one
        ''' RezervaceStav child per entry. Because IsNullable is false, Nothing entries are skipped
        ''' instead of being written as nil elements. An array of three entries with one Nothing
        ''' therefore yields two RezervaceStav children.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("RezervaceStav", IsNullable:=false)>  _
        Public Property SeznamRezervaceStav() As RezervaceStavType()
            Get
                Return Me.seznamRezervaceStavField
            End Get
            Set
                Me.seznamRezervaceStavField = value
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
    ''' Single-member class whose Items array holds any mix of the three element kinds listed on the
    ''' property, in any order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceDotazType
        
        ''' <summary>
        ''' Declared as TextType, but only instances of the three types named on the property can be
        ''' serialized.
        ''' </summary>
        Private itemsField() As TextType
        
        ''' <summary>
        ''' The serializer picks each element name from the item's runtime type.
        ''' DokladPuvodniCislo1Type is written as DokladPuvodniCislo, MistoFinancniType as
        ''' MistoFinancni, and RezervaceCislo1Type as RezervaceCislo, and reading maps each name
        ''' back to that type. An array holding a RezervaceCislo1Type then a MistoFinancniType
        ''' writes RezervaceCislo then MistoFinancni. An item of any other type, plain TextType
        ''' included, makes the serializer throw.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("MistoFinancni", GetType(MistoFinancniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceCislo", GetType(RezervaceCislo1Type))>  _
        Public Property Items() As TextType()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a PriznakType flag with the shared ZpracovaniHlaseniType result. The two members are
    ''' independent and both may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaOdpovedType
        
        Private rezervaceAktualizovanaPriznakField As PriznakType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        ''' <summary>
        ''' Uses the same PriznakType as the flags on the document and change headers, so values can
        ''' be assigned between them.
        ''' </summary>
        Public Property RezervaceAktualizovanaPriznak() As PriznakType
            Get
                Return Me.rezervaceAktualizovanaPriznakField
            End Get
            Set
                Me.rezervaceAktualizovanaPriznakField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same result type as RezervaceVypisType.ZpracovaniVysledek, so code handling the result
        ''' can treat all three classes that carry it alike.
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
    
    ''' <summary>
    ''' Same two-part shape as RezervaceViceletaIdentifikaceType, but Cislo here is
    ''' RezervaceCisloType rather than RezervaceCislo1Type. Moving a key between the two needs a new
    ''' instance with Cislo converted, while PolozkaCislo can be assigned as is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceZmenaType
        
        Private cisloField As RezervaceCisloType
        
        Private polozkaCisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' This is the only place in the file where RezervaceCisloType appears. Every other
        ''' reservation-number member uses RezervaceCislo1Type.
        ''' </summary>
        Public Property Cislo() As RezervaceCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        Public Property PolozkaCislo() As RezervacePolozkaCisloType
            Get
                Return Me.polozkaCisloField
            End Get
            Set
                Me.polozkaCisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups the closing flag with the drawn amount. Under RezervaceZmenaPolozkaType it serializes
    ''' as an Uzavreni element with Priznak and CerpaniCastka children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervacePolozkaUzavreniType
        
        Private priznakField As PriznakType
        
        Private cerpaniCastkaField As CastkaType
        
        ''' <summary>
        ''' Written as Priznak, not UzavreniPriznak, because the element name comes from this
        ''' property.
        ''' </summary>
        Public Property Priznak() As PriznakType
            Get
                Return Me.priznakField
            End Get
            Set
                Me.priznakField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same CastkaType as the item's own Castka, so mixing the two up compiles without
        ''' complaint.
        ''' </summary>
        Public Property CerpaniCastka() As CastkaType
            Get
                Return Me.cerpaniCastkaField
            End Get
            Set
                Me.cerpaniCastkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Item type of RezervaceZmenaType.Polozka. Cislo, SplatnostDatum, Castka, MistoFinancni,
    ''' Zdroj, Paragraf, PolozkaRozpoctova and StrukturaPrijmovaVydajova share their types with
    ''' RezervaceDokladPolozkaType and copy directly. Text, EdsSmvsAkce, Ucel, JednotkaZaznamova,
    ''' JednotkaUzemni, ZnakUcelovy and the reference key use different types and need conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaPolozkaType
        
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' When this is Nothing the Uzavreni element is omitted entirely, so neither the flag nor
        ''' the drawn amount is sent for the item.
        ''' </summary>
        Private uzavreniField As RezervacePolozkaUzavreniType
        
        ''' <summary>
        ''' Uses the change variant of the key, so a value read from
        ''' RezervaceDokladPolozkaType.ReferenceRezervaceViceleta cannot be assigned here directly.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceZmenaType
        
        Private splatnostDatumField As SplatnostDatumType
        
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' RezervacePolozkaTextType, not the 1-suffixed type used by the other item classes.
        ''' </summary>
        Private textField As RezervacePolozkaTextType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' The types from here through ZnakUcelovy are the unsuffixed variants. Each one differs
        ''' from the type of the same-named property in RezervaceDokladPolozkaType.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkceType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As UcelType
        
        Private jednotkaZaznamovaField As JednotkaZaznamovaType
        
        Private jednotkaUzemniField As JednotkaUzemniType
        
        Private znakUcelovyField As ZnakUcelovyType
        
        ''' <summary>
        ''' Written as Cislo, matching the other item classes. Only the element's position under a
        ''' change Polozka distinguishes it.
        ''' </summary>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only item member whose type is another class from this file. Its children are
        ''' serialized nested under Uzavreni rather than inline in the item.
        ''' </summary>
        Public Property Uzavreni() As RezervacePolozkaUzavreniType
            Get
                Return Me.uzavreniField
            End Get
            Set
                Me.uzavreniField = value
            End Set
        End Property
        
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceZmenaType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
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
        
        Public Property Text() As RezervacePolozkaTextType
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
        
        Public Property EdsSmvsAkce() As EdsSmvsAkceType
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
        
        Public Property Ucel() As UcelType
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
            End Set
        End Property
        
        Public Property JednotkaZaznamova() As JednotkaZaznamovaType
            Get
                Return Me.jednotkaZaznamovaField
            End Get
            Set
                Me.jednotkaZaznamovaField = value
            End Set
        End Property
        
        Public Property JednotkaUzemni() As JednotkaUzemniType
            Get
                Return Me.jednotkaUzemniField
            End Get
            Set
                Me.jednotkaUzemniField = value
            End Set
        End Property
        
        Public Property ZnakUcelovy() As ZnakUcelovyType
            Get
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Change header with items in Polozka. It has no RezervaceTyp, RezervaceDruh or
    ''' RozpocetAktualizaceDatum. Its text-like members use the unsuffixed types, while the
    ''' reservation number and bank fields keep the same types as RezervaceDokladType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaType
        
        ''' <summary>
        ''' Same RezervaceCislo1Type as RezervaceDokladType. A number read from a document can
        ''' therefore be assigned here without conversion, unlike the item key Cislo in
        ''' RezervaceViceletaIdentifikaceZmenaType.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Named RezervaceUzavreniPriznak in the XML, not UzavreniPriznak as in
        ''' RezervaceDokladType. Renaming either property would change its element name.
        ''' </summary>
        Private rezervaceUzavreniPriznakField As PriznakType
        
        ''' <summary>
        ''' DokladPuvodniCisloType, PoznamkaType, PopisType and ZakazkaVerejnaCisloEvidencniType
        ''' here replace the 1-suffixed types of the document header.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCisloType
        
        Private poznamkaField As PoznamkaType
        
        Private popisField As PopisType
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencniType
        
        ''' <summary>
        ''' These two PriznakType flags and the three bank-related fields after them use the same
        ''' types as in RezervaceDokladType.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        ''' <summary>
        ''' SymbolVariabilniType and SymbolSpecifickyType are the unsuffixed symbol types, distinct
        ''' from those on the document header.
        ''' </summary>
        Private symbolVariabilniField As SymbolVariabilniType
        
        Private symbolSpecifickyField As SymbolSpecifickyType
        
        ''' <summary>
        ''' Items are RezervaceZmenaPolozkaType. Both header classes use the element name Polozka,
        ''' but the item types are not interchangeable.
        ''' </summary>
        Private polozkaField() As RezervaceZmenaPolozkaType
        
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        Public Property RezervaceUzavreniPriznak() As PriznakType
            Get
                Return Me.rezervaceUzavreniPriznakField
            End Get
            Set
                Me.rezervaceUzavreniPriznakField = value
            End Set
        End Property
        
        Public Property DokladPuvodniCislo() As DokladPuvodniCisloType
            Get
                Return Me.dokladPuvodniCisloField
            End Get
            Set
                Me.dokladPuvodniCisloField = value
            End Set
        End Property
        
        Public Property Poznamka() As PoznamkaType
            Get
                Return Me.poznamkaField
            End Get
            Set
                Me.poznamkaField = value
            End Set
        End Property
        
        Public Property Popis() As PopisType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
        
        Public Property ZakazkaVerejnaCisloEvidencni() As ZakazkaVerejnaCisloEvidencniType
            Get
                Return Me.zakazkaVerejnaCisloEvidencniField
            End Get
            Set
                Me.zakazkaVerejnaCisloEvidencniField = value
            End Set
        End Property
        
        Public Property KontrolaRidiciPriznak() As PriznakType
            Get
                Return Me.kontrolaRidiciPriznakField
            End Get
            Set
                Me.kontrolaRidiciPriznakField = value
            End Set
        End Property
        
        Public Property RezervaceInkasniPriznak() As PriznakType
            Get
                Return Me.rezervaceInkasniPriznakField
            End Get
            Set
                Me.rezervaceInkasniPriznakField = value
            End Set
        End Property
        
        Public Property UcetBankovniInkasovanyCislo() As UcetBankovniInkasovanyCisloType
            Get
                Return Me.ucetBankovniInkasovanyCisloField
            End Get
            Set
                Me.ucetBankovniInkasovanyCisloField = value
            End Set
        End Property
        
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCisloType
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKodType
            Get
                Return Me.organizaceInkasujiciUcetBankaKodField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankaKodField = value
            End Set
        End Property
        
        Public Property SymbolVariabilni() As SymbolVariabilniType
            Get
                Return Me.symbolVariabilniField
            End Get
            Set
                Me.symbolVariabilniField = value
            End Set
        End Property
        
        Public Property SymbolSpecificky() As SymbolSpecifickyType
            Get
                Return Me.symbolSpecifickyField
            End Get
            Set
                Me.symbolSpecifickyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened exactly like RezervaceDokladType.Polozka: one Polozka element per array entry,
        ''' none for Nothing. The caller's array object is stored as is.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervaceZmenaPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps one RezervaceCislo1Type. Inside RezervaceOdpovedType it therefore appears as a
    ''' RezervaceIdentifikace element with a RezervaceCislo child, rather than as a bare number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceIdentifikaceType
        
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Assigning Nothing leaves an empty RezervaceIdentifikace element, as long as the wrapper
        ''' instance itself is set.
        ''' </summary>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs the identification wrapper with the shared ZpracovaniHlaseniType result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceOdpovedType
        
        Private rezervaceIdentifikaceField As RezervaceIdentifikaceType
        
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        ''' <summary>
        ''' Setting this to Nothing omits the whole identification element, not just the number
        ''' inside it.
        ''' </summary>
        Public Property RezervaceIdentifikace() As RezervaceIdentifikaceType
            Get
                Return Me.rezervaceIdentifikaceField
            End Get
            Set
                Me.rezervaceIdentifikaceField = value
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
    ''' Same fields and types as RezervaceDokladPolozkaType minus UzavreniPriznak and CerpaniCastka,
    ''' so any of its values can be copied into that class with plain assignments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervacePolozkaType
        
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' Same key type as in RezervaceDokladPolozkaType, with Cislo as RezervaceCislo1Type.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        Private splatnostDatumField As SplatnostDatumType
        
        ''' <summary>
        ''' The only amount in this item type. It has no drawn amount and no closing flag.
        ''' </summary>
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' The 1-suffixed text type, shared with RezervaceDokladPolozkaType but not with the change
        ''' item.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        ''' <summary>
        ''' EdsSmvsAkce1Type and the suffixed types below match RezervaceDokladPolozkaType one for
        ''' one.
        ''' </summary>
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' Its accessors behave like every other property here: stored and returned unchanged, with
        ''' Nothing omitted on write.
        ''' </summary>
        Public Property Cislo() As RezervacePolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
            End Set
        End Property
        
        Public Property ReferenceRezervaceViceleta() As RezervaceViceletaIdentifikaceType
            Get
                Return Me.referenceRezervaceViceletaField
            End Get
            Set
                Me.referenceRezervaceViceletaField = value
            End Set
        End Property
        
        Public Property SplatnostDatum() As SplatnostDatumType
            Get
                Return Me.splatnostDatumField
            End Get
            Set
                Me.splatnostDatumField = value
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
        
        Public Property Text() As RezervacePolozkaText1Type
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
    End Class
    
End Namespace
