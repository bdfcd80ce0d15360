' Holds message data for the XmlSerializer. Every class is a set of private fields exposed through
' plain get/set properties, with no validation, defaults or logic, and each is bound to the Risre
' schema namespace through XmlTypeAttribute. The classes nest rather than call one another:
' RezervaceType and RezervaceZmenaType carry repeated Polozka rows, DokladRozpoctovyType carries
' RozpoctoveOpatreniPolozkaType rows and a RozpoctoveOpatreniZamestnanostRegulaceType block, and
' RozpoctoveOpatreniVypisType wraps a whole DokladRozpoctovyType. RezervaceOdpovedType,
' RozpoctoveOpatreniVypisType and RozpoctoveOpatreniOdpovedType each pair one payload with a
' ZpracovaniHlaseniType in ZpracovaniVysledek. There is no shared state and no required call
' order: an instance is filled property by property and then serialized, or it is produced by
' deserialization and read back.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre031
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceZmenaType
        
        ''' <summary>
        ''' RezervaceCislo1Type is also the type of RezervaceIdentifikaceType.RezervaceCislo, so an
        ''' identifier read from a RezervaceOdpovedType can be assigned here directly. RezervaceType
        ''' has no RezervaceCislo at all; that and the flags are the main structural differences
        ''' between the two classes.
        ''' </summary>
        Private rezervaceCisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' This is the first of three PriznakType fields in this class, the others being
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak. Because all three share one type,
        ''' only the property name tells them apart, and the compiler will not flag a value stored
        ''' in the wrong one. RezervaceType has no counterpart to this field.
        ''' </summary>
        Private rezervaceUzavreniPriznakField As PriznakType
        
        ''' <summary>
        ''' Declared as DokladPuvodniCisloType, whereas RezervaceType and DokladRozpoctovyType
        ''' declare the property of the same name as DokladPuvodniCislo1Type. A value cannot be
        ''' assumed to move between these classes by plain assignment.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCisloType
        
        ''' <summary>
        ''' PoznamkaType and PopisType here differ from the Poznamka1Type and Popis1Type that
        ''' RezervaceType uses for properties of the same names. Code that maps one class onto the
        ''' other has to convert these rather than assign them.
        ''' </summary>
        Private poznamkaField As PoznamkaType
        
        Private popisField As PopisType
        
        ''' <summary>
        ''' Likewise, this is ZakazkaVerejnaCisloEvidencniType here but
        ''' ZakazkaVerejnaCisloEvidencni1Type in RezervaceType.
        ''' </summary>
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencniType
        
        ''' <summary>
        ''' This field and the four after it have exactly the same types as their namesakes in
        ''' RezervaceType, so those five values can be copied between the two classes one to one.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        ''' <summary>
        ''' SymbolVariabilniType and SymbolSpecifickyType here, against SymbolVariabilni1Type and
        ''' SymbolSpecificky1Type in RezervaceType, break the one-to-one match again for the last
        ''' two scalar fields.
        ''' </summary>
        Private symbolVariabilniField As SymbolVariabilniType
        
        Private symbolSpecifickyField As SymbolSpecifickyType
        
        ''' <summary>
        ''' Rows are typed RezervaceZmenaPolozkaType, not the RezervacePolozkaType that
        ''' RezervaceType uses. Because the property carries XmlElementAttribute("Polozka"), each
        ''' array entry is written as its own Polozka element directly inside the parent, with no
        ''' wrapping list element. For example, an array of two entries becomes two consecutive
        ''' Polozka elements, and Nothing or an empty array writes none.
        ''' </summary>
        Private polozkaField() As RezervaceZmenaPolozkaType
        
        '''<remarks/>
        Public Property RezervaceCislo() As RezervaceCislo1Type
            Get
                ' Like every accessor in this file, the getter hands back the stored field and the
                ' setter overwrites it. There is no check against the schema and no change
                ' notification, so nothing here rejects a value the schema would forbid.
                Return Me.rezervaceCisloField
            End Get
            Set
                Me.rezervaceCisloField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RezervaceUzavreniPriznak() As PriznakType
            Get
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
        Public Property Popis() As PopisType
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
                ' This returns the field itself, and arrays are reference types. A caller that
                ' changes an entry of the returned array therefore changes this object's content
                ' without going through the setter.
                Return Me.polozkaField
            End Get
            Set
                ' Arrays have a fixed length, so adding or removing rows means building a new
                ' array, for example with ReDim Preserve on a local, and assigning it here.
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
    Partial Public Class RezervaceIdentifikaceType
        
        ''' <summary>
        ''' This is the only content of RezervaceIdentifikaceType. It uses the same
        ''' RezervaceCislo1Type as RezervaceZmenaType.RezervaceCislo, which lets an identifier flow
        ''' from a response object into a later RezervaceZmenaType without conversion.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceOdpovedType
        
        ''' <summary>
        ''' RezervaceOdpovedType pairs the identifier object with a result. If a deserialized
        ''' message omits the RezervaceIdentifikace element, this field stays Nothing, so check it
        ''' before reading RezervaceCislo through it.
        ''' </summary>
        Private rezervaceIdentifikaceField As RezervaceIdentifikaceType
        
        ''' <summary>
        ''' ZpracovaniHlaseniType is the same result type that RozpoctoveOpatreniVypisType and
        ''' RozpoctoveOpatreniOdpovedType hold, so one routine can inspect the result of all three
        ''' classes.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property RezervaceIdentifikace() As RezervaceIdentifikaceType
            Get
                ' This returns the nested object itself, so setting RezervaceCislo on the returned
                ' value changes this response in place.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervacePolozkaType
        
        ''' <summary>
        ''' RezervacePolozkaType is the row type of RezervaceType.Polozka. Its Castka,
        ''' MistoFinancni, Zdroj, Paragraf, PolozkaRozpoctova, EdsSmvsAkce,
        ''' StrukturaPrijmovaVydajova and Ucel fields share their types with
        ''' RozpoctoveOpatreniPolozkaType. Cislo and Text use a different type in each class.
        ''' </summary>
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' This is a nested RezervaceViceletaIdentifikaceType. No other class in this file holds
        ''' that type, so this property is the only place a row carries such an identifier.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        ''' <summary>
        ''' SplatnostDatum exists only on this row type. RozpoctoveOpatreniPolozkaType has no
        ''' counterpart, so the value has nowhere to go when rows are mapped from this class to that
        ''' one.
        ''' </summary>
        Private splatnostDatumField As SplatnostDatumType
        
        ''' <summary>
        ''' CastkaType is shared with RozpoctoveOpatreniPolozkaType.Castka, so amounts copy between
        ''' the two row types by plain assignment.
        ''' </summary>
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' RezervacePolozkaText1Type differs from RozpoctoveOpatreniPolozkaTextType, so row texts
        ''' need a conversion when mapped between the two row classes.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        ''' <summary>
        ''' From here through Ucel the fields line up by type with RozpoctoveOpatreniPolozkaType,
        ''' but the two classes declare them in different orders. Reordering properties in either
        ''' class can change the element order the serializer writes.
        ''' </summary>
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        ''' <summary>
        ''' JednotkaZaznamova, JednotkaUzemni and ZnakUcelovy appear only on this row type. Like
        ''' SplatnostDatum, they have no matching property in RozpoctoveOpatreniPolozkaType.
        ''' </summary>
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
                Return Me.znakUcelovyField
            End Get
            Set
                Me.znakUcelovyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RezervaceType
        
        ''' <summary>
        ''' RezervaceType has RezervaceTyp, RezervaceDruh and RozpocetAktualizaceDatum where
        ''' RezervaceZmenaType has RezervaceCislo and RezervaceUzavreniPriznak. The remaining
        ''' properties share names with RezervaceZmenaType, but only five of them share types as
        ''' well.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        ''' <summary>
        ''' DokladPuvodniCislo1Type is also the type of DokladRozpoctovyType.DokladPuvodniCislo and
        ''' one of the two types RozpoctoveOpatreniIdentifikaceType.Item accepts. Assigning this
        ''' value to that Item, for example, makes the identifier serialize a DokladPuvodniCislo
        ''' element.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        ''' <summary>
        ''' RozpocetAktualizaceDatumType is used only here; the dates in DokladRozpoctovyType use
        ''' DokladDatumType instead.
        ''' </summary>
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        ''' <summary>
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak share PriznakType, so only the
        ''' property name keeps them apart. Unlike RezervaceZmenaType, this class has no third flag.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType
        
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType
        
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' Rows of RezervacePolozkaType are serialized as repeated Polozka elements in the same way
        ''' as RezervaceZmenaType.Polozka.
        ''' </summary>
        Private polozkaField() As RezervacePolozkaType
        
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
        Public Property Polozka() As RezervacePolozkaType()
            Get
                ' This returns the stored array. After deserializing a message with no Polozka
                ' elements it is Nothing rather than an empty array, so check it before looping.
                Return Me.polozkaField
            End Get
            Set
                ' Nothing here renumbers rows. Whatever RezervacePolozkaType.Cislo values the
                ' caller sets are written exactly as given.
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
    Partial Public Class DokladRozpoctovyType
        
        ''' <summary>
        ''' DokladRozpoctovyType is the full document: header values, a ZamestnanostRegulace block
        ''' and the Polozka rows. DokladRozpoctovyStavType repeats seven of these header fields with
        ''' identical types, so a status object can be filled from this one by plain assignment,
        ''' property by property.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        ''' <summary>
        ''' RozpoctoveOpatreniCislo and RozpoctoveOpatreniCisloKapitola share
        ''' RozpoctoveOpatreniCisloType, so the type system cannot catch the two being swapped. Only
        ''' the property name decides which element the value lands in.
        ''' </summary>
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Private rozpoctoveOpatreniCisloKapitolaField As RozpoctoveOpatreniCisloType
        
        ''' <summary>
        ''' This uses the same DokladPuvodniCislo1Type as RezervaceType.DokladPuvodniCislo, so the
        ''' value can pass between those two classes without conversion.
        ''' </summary>
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        ''' <summary>
        ''' DokladPuvodniDatum and DokladDatum are both DokladDatumType, so the same swap risk
        ''' applies as for the two number fields above.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType
        
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        Private operaceTypField As OperaceTypType
        
        ''' <summary>
        ''' CisloJednaciOrganizacniSlozkaStatu and CisloJednaciKapitola form a third same-typed
        ''' pair, both CisloJednaciType. The two Pracovnik fields below, by contrast, have distinct
        ''' types.
        ''' </summary>
        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType
        
        Private cisloJednaciKapitolaField As CisloJednaciType
        
        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType
        
        Private pracovnikKapitolaField As PracovnikKapitolaType
        
        Private dokladTextField As DokladTextType
        
        Private textDoprovodnyField As TextDoprovodnyType
        
        ''' <summary>
        ''' AplikaceHlavickaRok has its own AplikaceHlavickaRokType rather than the RokType used by
        ''' Rok, so the two year values are not interchangeable by type.
        ''' </summary>
        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType
        
        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType
        
        Private dokladOpravnyCisloField As DokladOpravnyCisloType
        
        ''' <summary>
        ''' This is a nested RozpoctoveOpatreniZamestnanostRegulaceType object. When it is left
        ''' Nothing the serializer omits its element, and a deserialized document without that
        ''' element leaves it Nothing.
        ''' </summary>
        Private zamestnanostRegulaceField As RozpoctoveOpatreniZamestnanostRegulaceType
        
        ''' <summary>
        ''' Rows of RozpoctoveOpatreniPolozkaType are written as repeated Polozka elements directly
        ''' inside the document, because of the XmlElementAttribute on the property.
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
        Public Property ZamestnanostRegulace() As RozpoctoveOpatreniZamestnanostRegulaceType
            Get
                Return Me.zamestnanostRegulaceField
            End Get
            Set
                Me.zamestnanostRegulaceField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                ' This returns the stored array reference, so edits to its entries change this
                ' document. A deserialized document without Polozka elements yields Nothing here.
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
    Partial Public Class RozpoctoveOpatreniZamestnanostRegulaceType
        
        ''' <summary>
        ''' RozpoctoveOpatreniZamestnanostRegulaceType holds its own Rok, typed RokType like
        ''' DokladRozpoctovyType.Rok. Nothing in the code ties the two together, so they can hold
        ''' different values.
        ''' </summary>
        Private rokField As RokType
        
        ''' <summary>
        ''' Obdobi uses a type found nowhere else in this file.
        ''' </summary>
        Private obdobiField As RozpoctoveOpatreniZamestnanostRegulaceObdobiType
        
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
        Public Property Obdobi() As RozpoctoveOpatreniZamestnanostRegulaceObdobiType
            Get
                Return Me.obdobiField
            End Get
            Set
                Me.obdobiField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniPolozkaType
        
        ''' <summary>
        ''' RozpoctoveOpatreniPolozkaType is the row type of DokladRozpoctovyType.Polozka. Its Cislo
        ''' type differs from RezervacePolozkaType.Cislo, so row numbers are not interchangeable
        ''' between the two row classes by type.
        ''' </summary>
        Private cisloField As RozpoctoveOpatreniPolozkaCisloType
        
        Private castkaField As CastkaType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        Private ucelField As Ucel1Type
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private paragrafField As ParagrafType
        
        ''' <summary>
        ''' RozpocetDruh and NarokDruh exist only on this row type and have no source property in
        ''' RezervacePolozkaType.
        ''' </summary>
        Private rozpocetDruhField As RozpocetDruhType
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private textField As RozpoctoveOpatreniPolozkaTextType
        
        Private narokDruhField As NarokDruhType
        
        '''<remarks/>
        Public Property Cislo() As RozpoctoveOpatreniPolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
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
        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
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
        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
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
        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RozpocetDruh() As RozpocetDruhType
            Get
                Return Me.rozpocetDruhField
            End Get
            Set
                Me.rozpocetDruhField = value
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
        Public Property Text() As RozpoctoveOpatreniPolozkaTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NarokDruh() As NarokDruhType
            Get
                Return Me.narokDruhField
            End Get
            Set
                Me.narokDruhField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniVypisType
        
        ''' <summary>
        ''' RozpoctoveOpatreniVypisType wraps a whole DokladRozpoctovyType, rows included, together
        ''' with a ZpracovaniHlaseniType result. When a message omits the document, this property is
        ''' Nothing after deserialization.
        ''' </summary>
        Private dokladRozpoctovyField As DokladRozpoctovyType
        
        ''' <summary>
        ''' The two properties are independent, so one can be set while the other is Nothing.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        '''<remarks/>
        Public Property DokladRozpoctovy() As DokladRozpoctovyType
            Get
                Return Me.dokladRozpoctovyField
            End Get
            Set
                Me.dokladRozpoctovyField = value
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniIdentifikaceType
        
        ''' <summary>
        ''' RozpoctoveOpatreniIdentifikaceType names a document by Kapitola and Rok, plus one number
        ''' held in Item. Its Kapitola and Rok types match those of DokladRozpoctovyType, so both
        ''' can be copied across directly.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        ''' <summary>
        ''' Item is a choice between two element names. The XmlElementAttribute list on the property
        ''' maps the runtime type of the value to the element that is written.
        ''' </summary>
        Private itemField As TextType
        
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
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniCislo", GetType(RozpoctoveOpatreniCisloType))>  _
        Public Property Item() As TextType
            Get
                ' For example, if Item holds a RozpoctoveOpatreniCisloType, the serializer writes
                ' a RozpoctoveOpatreniCislo element. Reading XML that contains DokladPuvodniCislo
                ' yields a DokladPuvodniCislo1Type instead, so callers test TypeOf Item Is ...
                ' before casting.
                Return Me.itemField
            End Get
            Set
                ' The value must be one of the two listed types. A TextType of any other runtime
                ' type has no element name mapped, and XmlSerializer throws
                ' InvalidOperationException when asked to serialize it.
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
    Partial Public Class DokladRozpoctovyStavType
        
        ''' <summary>
        ''' DokladRozpoctovyStavType is a header-only form of a document. Its seven fields match
        ''' DokladRozpoctovyType by name and type, and it carries no Polozka rows.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType
        
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        ''' <summary>
        ''' Only DokladDatum is kept here; there is no DokladPuvodniDatum counterpart.
        ''' </summary>
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        ''' <summary>
        ''' This field is declared last here, while DokladRozpoctovyType declares it right after
        ''' RozpoctoveOpatreniCislo. Reordering properties can change the element order the
        ''' serializer writes, so keep each class's declaration order as it is.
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Partial Public Class RozpoctoveOpatreniOdpovedType
        
        ''' <summary>
        ''' RozpoctoveOpatreniOdpovedType carries only the header fields of
        ''' DokladRozpoctovyStavType. By contrast, RozpoctoveOpatreniVypisType carries a whole
        ''' DokladRozpoctovyType with its rows.
        ''' </summary>
        Private dokladRozpoctovyStavField As DokladRozpoctovyStavType
        
        ''' <summary>
        ''' This is the same ZpracovaniHlaseniType as in the other two result-carrying classes, and
        ''' it is set independently of DokladRozpoctovyStav.
        ''' </summary>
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
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
End Namespace
