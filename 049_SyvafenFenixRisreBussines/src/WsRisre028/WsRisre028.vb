' Holds the XML data classes for Risre messages and for the Messaging envelope that carries them.
' Each class is only a set of read/write properties over private fields, with no logic of its own.
' XmlSerializer maps each public property to an element named after it, so the XML shape depends
' on property names, declaration order and the attributes on them. An EnvelopeBodyType carries
' either an InboxType or a RisreZpravaType. A RisreZpravaType holds exactly one payload, such as a
' RezervaceType, a RozpoctoveOpatreniType or a RozpoctoveOpatreniIdentifikaceType, and its Item
' and ItemElementName must be set together before serializing.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WsRisre028

    ''' <summary>
    ''' Written by XmlSerializer as an element whose children follow the declaration order of the
    ''' properties below. The XmlType attribute puts this complex type in the Risre schema
    ''' namespace. Serializable lets runtime formatters copy the private fields, and
    ''' DebuggerStepThrough makes the debugger step over these accessors. No setter checks its
    ''' value: each stores whatever it is given, including Nothing, so no schema rule is enforced in
    ''' this class. Instances travel as the Rezervace choice of RisreZpravaType.Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceType

        ''' <summary>
        ''' Backing fields are reached only through the matching public properties. XmlSerializer
        ''' reads public members only, so a field without a public property would never appear in
        ''' the XML.
        ''' </summary>
        Private rezervaceTypField As RezervaceTypType

        Private rezervaceDruhField As RezervaceDruhType

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType

        Private poznamkaField As Poznamka1Type

        Private popisField As Popis1Type

        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type

        ''' <summary>
        ''' KontrolaRidiciPriznak and RezervaceInkasniPriznak share PriznakType, so the compiler
        ''' cannot catch a value assigned to the wrong one. Only the element name, taken from the
        ''' property name, tells them apart in the XML.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType

        Private rezervaceInkasniPriznakField As PriznakType

        Private ucetBankovniInkasovanyCisloField As UcetBankovniInkasovanyCisloType

        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCisloType

        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKodType

        Private symbolVariabilniField As SymbolVariabilni1Type

        Private symbolSpecifickyField As SymbolSpecificky1Type

        ''' <summary>
        ''' A plain array, so it cannot grow in place. Callers adding an item build a new array and
        ''' assign it through Polozka.
        ''' </summary>
        Private polozkaField() As RezervacePolozkaType

        ''' <summary>
        ''' Property names double as element names. Renaming RezervaceTyp, or any property here,
        ''' renames its XML element, and moving a property changes the element order.
        ''' </summary>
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
        ''' XmlElement("Polozka") flattens the array: each entry is written as its own Polozka
        ''' element directly inside this element, with no wrapping list element. An array of three
        ''' items yields three consecutive Polozka elements, and an empty array or Nothing yields
        ''' none. Because Polozka is declared last, these elements always follow SymbolSpecificky.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervacePolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Appears as the DokladRozpoctovy property of RozpoctoveOpatreniVypisType. Compared with
    ''' RozpoctoveOpatreniType, it also carries RozpoctoveOpatreniCislo,
    ''' RozpoctoveOpatreniCisloKapitola, DokladDatum, DokladStatus and DokladDruh, and it lacks
    ''' DokladDatumZaneseniEvidenceChronologicka. Both classes use RozpoctoveOpatreniPolozkaType for
    ''' their Polozka arrays, so the same line-item objects can be placed in either.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DokladRozpoctovyType

        Private kapitolaField As KapitolaType

        Private rokField As RokType

        ''' <summary>
        ''' This field and rozpoctoveOpatreniCisloKapitolaField share RozpoctoveOpatreniCisloType.
        ''' Only their property names, and so their element names, separate them, and here the
        ''' Kapitola variant is written directly after RozpoctoveOpatreniCislo.
        ''' </summary>
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType

        Private rozpoctoveOpatreniCisloKapitolaField As RozpoctoveOpatreniCisloType

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        ''' <summary>
        ''' DokladPuvodniDatum and DokladDatum share DokladDatumType, so swapping the two
        ''' assignments compiles silently and changes only which element the date lands in.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType

        Private dokladDatumField As DokladDatumType

        Private dokladStatusField As DokladStatusType

        Private dokladDruhField As DokladDruhType

        Private operaceTypField As OperaceTypType

        ''' <summary>
        ''' Both CisloJednaci properties share CisloJednaciType, and both Pracovnik properties below
        ''' differ only by type name. Each pair is written in the order declared here.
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

        Private polozkaField() As RozpoctoveOpatreniPolozkaType

        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property

        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property

        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property

        Public Property RozpoctoveOpatreniCisloKapitola() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloKapitolaField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloKapitolaField = value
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

        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set
                Me.dokladPuvodniDatumField = value
            End Set
        End Property

        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property

        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set
                Me.dokladStatusField = value
            End Set
        End Property

        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set
                Me.dokladDruhField = value
            End Set
        End Property

        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property

        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property

        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property

        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property

        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set
                Me.pracovnikKapitolaField = value
            End Set
        End Property

        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set
                Me.dokladTextField = value
            End Set
        End Property

        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set
                Me.textDoprovodnyField = value
            End Set
        End Property

        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property

        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property

        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set
                Me.dokladOpravnyCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Same flattening as RezervaceType.Polozka: each entry becomes a Polozka element placed
        ''' after DokladOpravnyCislo, and an empty array or Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One entry of the Polozka arrays in DokladRozpoctovyType and RozpoctoveOpatreniType. It holds
    ''' no reference back to its owning document, so one instance can sit in several arrays, and a
    ''' change made through one array shows in the others.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniPolozkaType

        ''' <summary>
        ''' Nothing here checks that Cislo values within one array are unique or ascending. The
        ''' order of the array, not Cislo, decides the order of the Polozka elements in the XML.
        ''' </summary>
        Private cisloField As RozpoctoveOpatreniPolozkaCisloType

        Private castkaField As CastkaType

        Private polozkaRozpoctovaField As PolozkaRozpoctovaType

        Private mistoFinancniField As MistoFinancniType

        Private zdrojField As ZdrojType

        Private ucelField As Ucel1Type

        Private edsSmvsAkceField As EdsSmvsAkce1Type

        Private paragrafField As ParagrafType

        Private rozpocetDruhField As RozpocetDruhType

        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType

        ''' <summary>
        ''' The property is named Text, so it is written as an element named Text, between
        ''' StrukturaPrijmovaVydajova and NarokDruh.
        ''' </summary>
        Private textField As RozpoctoveOpatreniPolozkaTextType

        Private narokDruhField As NarokDruhType

        Public Property Cislo() As RozpoctoveOpatreniPolozkaCisloType
            Get
                Return Me.cisloField
            End Get
            Set
                Me.cisloField = value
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

        Public Property PolozkaRozpoctova() As PolozkaRozpoctovaType
            Get
                Return Me.polozkaRozpoctovaField
            End Get
            Set
                Me.polozkaRozpoctovaField = value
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

        Public Property Ucel() As Ucel1Type
            Get
                Return Me.ucelField
            End Get
            Set
                Me.ucelField = value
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

        Public Property Paragraf() As ParagrafType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property

        Public Property RozpocetDruh() As RozpocetDruhType
            Get
                Return Me.rozpocetDruhField
            End Get
            Set
                Me.rozpocetDruhField = value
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

        Public Property Text() As RozpoctoveOpatreniPolozkaTextType
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property

        Public Property NarokDruh() As NarokDruhType
            Get
                Return Me.narokDruhField
            End Get
            Set
                Me.narokDruhField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a full DokladRozpoctovyType with a ZpracovaniHlaseniType result, written as child
    ''' elements DokladRozpoctovy and ZpracovaniVysledek in that order. It travels as the
    ''' RozpoctoveOpatreniVypis choice of RisreZpravaType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniVypisType

        ''' <summary>
        ''' A Nothing document is left out of the XML rather than written as an empty element.
        ''' </summary>
        Private dokladRozpoctovyField As DokladRozpoctovyType

        ''' <summary>
        ''' ZpracovaniHlaseniType is also the payload of the ZpracovaniChyba choice in
        ''' RisreZpravaType, so the same class appears both nested here and as a whole message.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property DokladRozpoctovy() As DokladRozpoctovyType
            Get
                Return Me.dokladRozpoctovyField
            End Get
            Set
                Me.dokladRozpoctovyField = value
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
    ''' Travels as the RozpoctoveOpatreniDotaz choice of RisreZpravaType. It identifies a document
    ''' by Kapitola and Rok plus one of two numbers carried in Item.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniIdentifikaceType

        Private kapitolaField As KapitolaType

        Private rokField As RokType

        Private itemField As TextType

        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property

        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property

        ''' <summary>
        ''' Item is a choice decided by the value's run-time type. A DokladPuvodniCislo1Type
        ''' instance is written as a DokladPuvodniCislo element, and a RozpoctoveOpatreniCisloType
        ''' instance as RozpoctoveOpatreniCislo. The serializer requires both types to be assignable
        ''' to TextType, and a plain TextType instance matches neither element name. On reading, the
        ''' element name decides which type is created. Without a choice identifier, the two listed
        ''' types must stay distinct for the name to be derivable.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DokladPuvodniCislo", GetType(DokladPuvodniCislo1Type)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniCislo", GetType(RozpoctoveOpatreniCisloType))>  _
        Public Property Item() As TextType
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A reduced form of DokladRozpoctovyType with identifying and status fields only, and no line
    ''' items. It appears as DokladRozpoctovyStav in RozpoctoveOpatreniOdpovedType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DokladRozpoctovyStavType

        Private kapitolaField As KapitolaType

        Private rokField As RokType

        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType

        Private dokladDatumField As DokladDatumType

        Private dokladStatusField As DokladStatusType

        Private dokladDruhField As DokladDruhType

        ''' <summary>
        ''' Declared last, so RozpoctoveOpatreniCisloKapitola is written after DokladDruh here,
        ''' whereas DokladRozpoctovyType writes it right after RozpoctoveOpatreniCislo. The two
        ''' classes follow different element sequences, so copy values between them by name, not by
        ''' position.
        ''' </summary>
        Private rozpoctoveOpatreniCisloKapitolaField As RozpoctoveOpatreniCisloType

        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property

        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
            End Set
        End Property

        Public Property RozpoctoveOpatreniCislo() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloField = value
            End Set
        End Property

        Public Property DokladDatum() As DokladDatumType
            Get
                Return Me.dokladDatumField
            End Get
            Set
                Me.dokladDatumField = value
            End Set
        End Property

        Public Property DokladStatus() As DokladStatusType
            Get
                Return Me.dokladStatusField
            End Get
            Set
                Me.dokladStatusField = value
            End Set
        End Property

        Public Property DokladDruh() As DokladDruhType
            Get
                Return Me.dokladDruhField
            End Get
            Set
                Me.dokladDruhField = value
            End Set
        End Property

        Public Property RozpoctoveOpatreniCisloKapitola() As RozpoctoveOpatreniCisloType
            Get
                Return Me.rozpoctoveOpatreniCisloKapitolaField
            End Get
            Set
                Me.rozpoctoveOpatreniCisloKapitolaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a DokladRozpoctovyStavType with a ZpracovaniHlaseniType result. It travels as the
    ''' RozpoctoveOpatreniOdpoved choice of RisreZpravaType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniOdpovedType

        ''' <summary>
        ''' A Nothing value here means the DokladRozpoctovyStav element is not written, leaving only
        ''' ZpracovaniVysledek in the output.
        ''' </summary>
        Private dokladRozpoctovyStavField As DokladRozpoctovyStavType

        Private zpracovaniVysledekField As ZpracovaniHlaseniType

        Public Property DokladRozpoctovyStav() As DokladRozpoctovyStavType
            Get
                Return Me.dokladRozpoctovyStavField
            End Get
            Set
                Me.dokladRozpoctovyStavField = value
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
    ''' Payload of the RozpoctoveOpatreni choice in RisreZpravaType. It shares most fields with
    ''' DokladRozpoctovyType, but not their positions, so the same data yields a different element
    ''' sequence in each class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniType

        Private kapitolaField As KapitolaType

        Private rokField As RokType

        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type

        Private dokladPuvodniDatumField As DokladDatumType

        ''' <summary>
        ''' Shares DokladDatumType with DokladPuvodniDatum, so only the property name separates the
        ''' two dates in the XML.
        ''' </summary>
        Private dokladDatumZaneseniEvidenceChronologickaField As DokladDatumType

        Private operaceTypField As OperaceTypType

        Private cisloJednaciOrganizacniSlozkaStatuField As CisloJednaciType

        Private cisloJednaciKapitolaField As CisloJednaciType

        Private pracovnikOrganizacniSlozkaStatuField As PracovnikOrganizacniSlozkaStatuType

        Private pracovnikKapitolaField As PracovnikKapitolaType

        Private dokladTextField As DokladTextType

        Private textDoprovodnyField As TextDoprovodnyType

        Private aplikaceHlavickaCisloField As AplikaceHlavickaCisloType

        Private aplikaceHlavickaRokField As AplikaceHlavickaRokType

        Private dokladOpravnyCisloField As DokladOpravnyCisloType

        Private polozkaField() As RozpoctoveOpatreniPolozkaType

        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property

        Public Property Rok() As RokType
            Get
                Return Me.rokField
            End Get
            Set
                Me.rokField = value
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

        Public Property DokladPuvodniDatum() As DokladDatumType
            Get
                Return Me.dokladPuvodniDatumField
            End Get
            Set
                Me.dokladPuvodniDatumField = value
            End Set
        End Property

        Public Property DokladDatumZaneseniEvidenceChronologicka() As DokladDatumType
            Get
                Return Me.dokladDatumZaneseniEvidenceChronologickaField
            End Get
            Set
                Me.dokladDatumZaneseniEvidenceChronologickaField = value
            End Set
        End Property

        Public Property OperaceTyp() As OperaceTypType
            Get
                Return Me.operaceTypField
            End Get
            Set
                Me.operaceTypField = value
            End Set
        End Property

        Public Property CisloJednaciOrganizacniSlozkaStatu() As CisloJednaciType
            Get
                Return Me.cisloJednaciOrganizacniSlozkaStatuField
            End Get
            Set
                Me.cisloJednaciOrganizacniSlozkaStatuField = value
            End Set
        End Property

        Public Property CisloJednaciKapitola() As CisloJednaciType
            Get
                Return Me.cisloJednaciKapitolaField
            End Get
            Set
                Me.cisloJednaciKapitolaField = value
            End Set
        End Property

        Public Property PracovnikOrganizacniSlozkaStatu() As PracovnikOrganizacniSlozkaStatuType
            Get
                Return Me.pracovnikOrganizacniSlozkaStatuField
            End Get
            Set
                Me.pracovnikOrganizacniSlozkaStatuField = value
            End Set
        End Property

        Public Property PracovnikKapitola() As PracovnikKapitolaType
            Get
                Return Me.pracovnikKapitolaField
            End Get
            Set
                Me.pracovnikKapitolaField = value
            End Set
        End Property

        Public Property DokladText() As DokladTextType
            Get
                Return Me.dokladTextField
            End Get
            Set
                Me.dokladTextField = value
            End Set
        End Property

        Public Property TextDoprovodny() As TextDoprovodnyType
            Get
                Return Me.textDoprovodnyField
            End Get
            Set
                Me.textDoprovodnyField = value
            End Set
        End Property

        Public Property AplikaceHlavickaCislo() As AplikaceHlavickaCisloType
            Get
                Return Me.aplikaceHlavickaCisloField
            End Get
            Set
                Me.aplikaceHlavickaCisloField = value
            End Set
        End Property

        Public Property AplikaceHlavickaRok() As AplikaceHlavickaRokType
            Get
                Return Me.aplikaceHlavickaRokField
            End Get
            Set
                Me.aplikaceHlavickaRokField = value
            End Set
        End Property

        Public Property DokladOpravnyCislo() As DokladOpravnyCisloType
            Get
                Return Me.dokladOpravnyCisloField
            End Get
            Set
                Me.dokladOpravnyCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as repeated Polozka elements with no wrapper, after DokladOpravnyCislo. An empty
        ''' array or Nothing writes no line items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RozpoctoveOpatreniPolozkaType()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Holds exactly one payload under one of the element names listed on Item. Item and
    ''' ItemElementName must be kept in step: Item holds the object, and ItemElementName names the
    ''' element it is written as. This object is itself the ZpravaRisre choice of EnvelopeBodyType.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RisreZpravaType

        ''' <summary>
        ''' Typed as Object so any of the listed payload classes fits. Readers cast it after
        ''' checking ItemElementName.
        ''' </summary>
        Private itemField As Object

        ''' <summary>
        ''' Stores the ItemChoiceType value that selects the element name for itemField, and is
        ''' filled in by the serializer when reading.
        ''' </summary>
        Private itemElementNameField As ItemChoiceType

        ''' <summary>
        ''' Each XmlElement pairs an element name with a payload type, and XmlChoiceIdentifier makes
        ''' the serializer take the name from ItemElementName rather than from the run-time type.
        ''' For a RozpoctoveOpatreniType payload, ItemElementName must hold the ItemChoiceType value
        ''' for RozpoctoveOpatreni. A value whose type does not match the chosen name makes
        ''' serialization fail. Some names differ from their type: RozpoctoveOpatreniDotaz carries
        ''' RozpoctoveOpatreniIdentifikaceType, and ZpracovaniChyba carries ZpracovaniHlaseniType.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DavkaBankaUcetVlastnik", GetType(DavkaBankaUcetVlastnikType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaBankaUcetVlastnikVysledek", GetType(DavkaBankaUcetVlastnikVysledekType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaDotaz", GetType(DavkaDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaOdpoved", GetType(DavkaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnosti", GetType(DavkaPreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("DavkaPreuctovaniSkutecnostiVysledek", GetType(DavkaPreuctovaniSkutecnostiVysledekType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnosti", GetType(PreuctovaniSkutecnostiType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiDotaz", GetType(PreuctovaniSkutecnostiDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiOdpoved", GetType(PreuctovaniSkutecnostiOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("PreuctovaniSkutecnostiVypis", GetType(PreuctovaniSkutecnostiVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("Rezervace", GetType(RezervaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceDotaz", GetType(RezervaceDotazType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", GetType(RezervaceOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceVypis", GetType(RezervaceVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", GetType(RezervaceZmenaType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", GetType(RezervaceZmenaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavOdpoved", GetType(RozpocetCerpaniStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetCerpaniStavPozadavek", GetType(RozpocetCerpaniStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavOdpoved", GetType(RozpocetStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpocetStavPozadavek", GetType(RozpocetStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", GetType(RozpoctoveOpatreniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", GetType(RozpoctoveOpatreniIdentifikaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", GetType(RozpoctoveOpatreniOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", GetType(RozpoctoveOpatreniVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamBankaUcetVlastnik", GetType(SeznamBankaUcetVlastnikType)),  _
         System.Xml.Serialization.XmlElementAttribute("SeznamBankaUcetVlastnikOdpoved", GetType(SeznamBankaUcetVlastnikOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavOdpoved", GetType(SkutecnostStavOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("SkutecnostStavPozadavek", GetType(SkutecnostStavPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("VykazOdpoved", GetType(VykazOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("VykazPozadavek", GetType(VykazPozadavekType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", GetType(ZpracovaniHlaseniType)),  _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemElementName")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps ItemElementName out of the XML; it only steers the element name of Item.
        ''' If left unset, it keeps the enum's default value, which names one fixed element whatever
        ''' type Item holds.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ItemElementName() As ItemChoiceType
            Get
                Return Me.itemElementNameField
            End Get
            Set
                Me.itemElementNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Body part of the Messaging envelope, in the Messaging namespace. It carries one payload in
    ''' Item and an optional ID attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class EnvelopeBodyType

        ''' <summary>
        ''' Holds either an InboxType or a RisreZpravaType. Any other type has no element name and
        ''' cannot be written.
        ''' </summary>
        Private itemField As Object

        Private idField As String

        ''' <summary>
        ''' There is no choice identifier here, so the run-time type of Item decides the element:
        ''' InboxType gives Inbox, and RisreZpravaType gives ZpravaRisre. ZpravaRisre is placed in
        ''' the Risre namespace while the envelope stays in the Messaging namespace, so the document
        ''' switches namespace at this element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Inbox", GetType(InboxType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", GetType(RisreZpravaType), [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as an attribute named ID with XML Schema type xs:ID. Such a value must be a name
        ''' that does not start with a digit, so "B1" is allowed and "1B" is not, and it must be
        ''' unique within the document. A Nothing value leaves the attribute out.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries a sequence identifier plus PartNumber and PartCount in the Messaging namespace.
    ''' Nothing here checks that PartNumber stays within PartCount.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class SequenceType

        Private sequenceIdField As MessageIdType

        Private partNumberField As String

        Private partCountField As String

        Public Property SequenceId() As MessageIdType
            Get
                Return Me.sequenceIdField
            End Get
            Set
                Me.sequenceIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as String with the positiveInteger schema type, so the setter accepts any text. The
        ''' schema allows only whole numbers of 1 or more: "2" is valid, "0" and "-1" are not.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartNumber() As String
            Get
                Return Me.partNumberField
            End Get
            Set
                Me.partNumberField = value
            End Set
        End Property

        ''' <summary>
        ''' Same rule as PartNumber: the value is String but must be text of a whole number of at
        ''' least 1, and no arithmetic is done on it here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public Property PartCount() As String
            Get
                Return Me.partCountField
            End Get
            Set
                Me.partCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Three TextType1 values in the Messaging namespace, written as elements in the order
    ''' Identification, Password, Method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.33440"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class AuthenticationType

        Private identificationField As TextType1

        ''' <summary>
        ''' Stored and serialized exactly like the other two values; this class applies no
        ''' transformation to it.
        ''' </summary>
        Private passwordField As TextType1

        Private methodField As TextType1

        Public Property Identification() As TextType1
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property

        Public Property Password() As TextType1
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property

        Public Property Method() As TextType1
            Get
                Return Me.methodField
            End Get
            Set
                Me.methodField = value
            End Set
        End Property
    End Class

End Namespace
