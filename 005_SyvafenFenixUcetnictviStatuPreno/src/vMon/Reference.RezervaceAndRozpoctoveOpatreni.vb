' Defines the XML shapes for Risre messages: reservations and budget measures with their items, an
' identification used as a query, status and listing replies, a processing result, and a footer in
' the Cus namespace with signatures and attachments. RisreZpravaType is the envelope, and its
' single Item holds one message body whose element name the serializer takes from that object's
' runtime type. Three reply types (RezervaceOdpovedType, RozpoctoveOpatreniOdpovedType,
' RozpoctoveOpatreniVypisType) each pair a payload with a ZpracovaniHlaseniType result. Item
' classes are shared, so RozpoctoveOpatreniPolozkaType serves two document types. Every class is a
' bag of properties: no setter checks, converts or defaults a value, so whatever is assigned is
' serialized as given.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
    
    ''' <summary>
    ''' Reply to a reservation, made of the reservation's identification and a processing result;
    ''' inside RisreZpravaType.Item it is written as the RezervaceOdpoved element. The attribute
    ''' block, repeated on every class here, puts the type in the Risre namespace, so its child
    ''' elements take that namespace as well. DebuggerStepThrough makes the debugger step over these
    ''' accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceOdpovedType
        
        ''' <summary>
        ''' Fields are the classes' only state; each property below reads and writes its own field
        ''' and nothing else.
        ''' </summary>
        Private rezervaceIdentifikaceField As RezervaceIdentifikaceType
        
        ''' <summary>
        ''' The same ZpracovaniHlaseniType also forms a whole message on its own, as the
        ''' ZpracovaniChyba body of RisreZpravaType; here it travels next to the identification.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property RezervaceIdentifikace() As RezervaceIdentifikaceType
            Get
                Return Me.rezervaceIdentifikaceField
            End Get
            Set
                ' No check on the way in: any value, including Nothing, is stored as given and
                ' serialized as it stands.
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
    ''' Identifies one item of a reservation by two parts: Cislo for the reservation and
    ''' PolozkaCislo for the item within it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceViceletaIdentifikaceType
        
        Private cisloField As RezervaceCislo1Type
        
        ''' <summary>
        ''' Same RezervacePolozkaCisloType as RezervacePolozkaType.Cislo, so an item's own number
        ''' can be assigned here without conversion.
        ''' </summary>
        Private polozkaCisloField As RezervacePolozkaCisloType
        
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
    ''' One line of a reservation, written as one of the repeated Polozka elements under Rezervace.
    ''' Several codes here share their types with RozpoctoveOpatreniPolozkaType (Castka,
    ''' MistoFinancni, Zdroj, Paragraf, PolozkaRozpoctova, EdsSmvsAkce, EdsSmvsDokladCislo,
    ''' StrukturaPrijmovaVydajova, Ucel), so values can be copied between the two item kinds field
    ''' by field. Only this kind has ReferenceRezervaceViceleta, SplatnostDatum, JednotkaZaznamova,
    ''' JednotkaUzemni and ZnakUcelovy.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervacePolozkaType
        
        Private cisloField As RezervacePolozkaCisloType
        
        ''' <summary>
        ''' A nested class; when it is Nothing the serializer leaves its element out, and when set
        ''' it writes a child element holding Cislo and PolozkaCislo.
        ''' </summary>
        Private referenceRezervaceViceletaField As RezervaceViceletaIdentifikaceType
        
        Private splatnostDatumField As SplatnostDatumType
        
        Private castkaField As CastkaType
        
        ''' <summary>
        ''' Its type differs from the text of a budget-measure item
        ''' (RozpoctoveOpatreniPolozkaTextType), so that one field does not copy across directly.
        ''' </summary>
        Private textField As RezervacePolozkaText1Type
        
        Private mistoFinancniField As MistoFinancniType
        
        Private zdrojField As ZdrojType
        
        ''' <summary>
        ''' The order of these fields differs from RozpoctoveOpatreniPolozkaType, where Ucel and
        ''' EdsSmvsAkce come before Paragraf and Text comes near the end. The serializer writes
        ''' elements in member order, so keep this order as it is: moving a property moves its
        ''' element in the XML.
        ''' </summary>
        Private paragrafField As ParagrafType
        
        Private polozkaRozpoctovaField As PolozkaRozpoctovaType
        
        Private edsSmvsAkceField As EdsSmvsAkce1Type
        
        Private edsSmvsDokladCisloField As EdsSmvsDokladCislo1Type
        
        Private strukturaPrijmovaVydajovaField As StrukturaPrijmovaVydajovaType
        
        Private ucelField As Ucel1Type
        
        Private jednotkaZaznamovaField As JednotkaZaznamova1Type
        
        Private jednotkaUzemniField As JednotkaUzemni1Type
        
        Private znakUcelovyField As ZnakUcelovy1Type
        
        ''' <summary>
        ''' Each property here is a plain pass-through, so reading one that was never set gives its
        ''' field's default.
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
        
        Public Property EdsSmvsDokladCislo() As EdsSmvsDokladCislo1Type
            Get
                Return Me.edsSmvsDokladCisloField
            End Get
            Set
                Me.edsSmvsDokladCisloField = value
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
    ''' Reservation header plus its lines, written as the Rezervace element of RisreZpravaType. The
    ''' header carries RezervaceTyp and RezervaceDruh, document and contract references, note texts,
    ''' two flags, bank account fields and two symbols; Polozka holds the items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceType
        
        Private rezervaceTypField As RezervaceTypType
        
        Private rezervaceDruhField As RezervaceDruhType
        
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private rozpocetAktualizaceDatumField As RozpocetAktualizaceDatumType
        
        Private poznamkaField As Poznamka1Type
        
        Private popisField As Popis1Type
        
        Private zakazkaVerejnaCisloEvidencniField As ZakazkaVerejnaCisloEvidencni1Type
        
        ''' <summary>
        ''' Both flags share PriznakType, so nothing at compile time stops the two from being
        ''' swapped; assign each by its property name.
        ''' </summary>
        Private kontrolaRidiciPriznakField As PriznakType
        
        Private rezervaceInkasniPriznakField As PriznakType
        
        ''' <summary>
        ''' Account number and bank code are kept in two separate fields and written as two separate
        ''' elements.
        ''' </summary>
        Private organizaceInkasujiciUcetBankovniCisloField As OrganizaceInkasujiciUcetBankovniCislo1Type
        
        Private organizaceInkasujiciUcetBankaKodField As OrganizaceInkasujiciUcetBankaKod1Type
        
        Private symbolVariabilniField As SymbolVariabilni1Type
        
        Private symbolSpecifickyField As SymbolSpecificky1Type
        
        ''' <summary>
        ''' A plain array rather than a list: to add an item, build a longer array (for example with
        ''' ReDim Preserve) and assign it back through Polozka.
        ''' </summary>
        Private polozkaField() As RezervacePolozkaType
        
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
        
        Public Property OrganizaceInkasujiciUcetBankovniCislo() As OrganizaceInkasujiciUcetBankovniCislo1Type
            Get
                Return Me.organizaceInkasujiciUcetBankovniCisloField
            End Get
            Set
                Me.organizaceInkasujiciUcetBankovniCisloField = value
            End Set
        End Property
        
        Public Property OrganizaceInkasujiciUcetBankaKod() As OrganizaceInkasujiciUcetBankaKod1Type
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
        ''' Flattens the array: each entry becomes its own Polozka element directly under Rezervace,
        ''' with no wrapping element. Three items give three sibling Polozka elements; both a
        ''' Nothing array and an empty one write none, so after a round trip the two look the same.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As RezervacePolozkaType()
            Get
                ' Returns the stored array object itself, so changing an element through this
                ' getter changes this reservation.
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Full budget-measure document, carried by RozpoctoveOpatreniVypisType. Compared with
    ''' RozpoctoveOpatreniType it adds RozpoctoveOpatreniCislo, DokladDatum, DokladStatus and
    ''' DokladDruh and lacks DokladDatumZaneseniEvidenceChronologicka; every other header field, and
    ''' Polozka, has the same name, type and relative order in both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DokladRozpoctovyType
        
        ''' <summary>
        ''' Kapitola, Rok and RozpoctoveOpatreniCislo are the same three fields, with the same
        ''' types, that make up RozpoctoveOpatreniIdentifikaceType, and they also open
        ''' DokladRozpoctovyStavType, so either can be filled straight from here.
        ''' </summary>
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType1
        
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        ''' <summary>
        ''' DokladPuvodniDatum and DokladDatum share DokladDatumType, so a swap between them
        ''' compiles without complaint.
        ''' </summary>
        Private dokladPuvodniDatumField As DokladDatumType
        
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        Private operaceTypField As OperaceTypType
        
        ''' <summary>
        ''' Both case-number fields share CisloJednaciType; the worker fields below, by contrast,
        ''' have distinct types and cannot be mixed up.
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
        ''' Same item type as RozpoctoveOpatreniType.Polozka, so an items array can be assigned from
        ''' one document type to the other; both then hold the same array object.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType
        
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        Public Property Rok() As RokType1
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
        ''' Same flattening as the reservation items: one Polozka element per entry and no wrapper,
        ''' and nothing written for a Nothing or empty array.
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
    ''' One line of a budget measure, used by both RozpoctoveOpatreniType and DokladRozpoctovyType.
    ''' Besides the codes it shares with RezervacePolozkaType it has RozpocetDruh and NarokDruh,
    ''' which the reservation item lacks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniPolozkaType
        
        ''' <summary>
        ''' Number type RozpoctoveOpatreniPolozkaCisloType differs from RezervacePolozkaCisloType,
        ''' so reservation item numbers do not assign here directly.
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
        
        Private edsSmvsDokladCisloField As EdsSmvsDokladCislo1Type
        
        ''' <summary>
        ''' Text sits near the end of this class but near the start of RezervacePolozkaType; element
        ''' order follows each class's own member order.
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
        
        Public Property EdsSmvsDokladCislo() As EdsSmvsDokladCislo1Type
            Get
                Return Me.edsSmvsDokladCisloField
            End Get
            Set
                Me.edsSmvsDokladCisloField = value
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
    ''' Listing reply, the RozpoctoveOpatreniVypis element: a full DokladRozpoctovyType together
    ''' with a processing result. The two members are set separately and neither is required by this
    ''' code; a Nothing DokladRozpoctovy is left out of the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniVypisType
        
        Private dokladRozpoctovyField As DokladRozpoctovyType
        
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
    ''' Key of a budget measure in three fields. In RisreZpravaType.Item this type is written under
    ''' the name RozpoctoveOpatreniDotaz and not under its own name, since there the element name
    ''' comes from the mapping for its runtime type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniIdentifikaceType
        
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType1
        
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        Public Property Rok() As RokType1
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
    End Class
    
    ''' <summary>
    ''' Status summary: the three identifying fields plus DokladDatum, DokladStatus and DokladDruh,
    ''' with no texts and no items. Each of the six matches a field of the same name and type in
    ''' DokladRozpoctovyType, so a status can be copied from a full document one field at a time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class DokladRozpoctovyStavType
        
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType1
        
        Private rozpoctoveOpatreniCisloField As RozpoctoveOpatreniCisloType
        
        Private dokladDatumField As DokladDatumType
        
        Private dokladStatusField As DokladStatusType
        
        Private dokladDruhField As DokladDruhType
        
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        Public Property Rok() As RokType1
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
    End Class
    
    ''' <summary>
    ''' Status reply, the RozpoctoveOpatreniOdpoved element: a DokladRozpoctovyStavType together
    ''' with a processing result, the same pattern as the reservation and listing replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniOdpovedType
        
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
    ''' Budget measure written as the RozpoctoveOpatreni element. Unlike DokladRozpoctovyType it has
    ''' no RozpoctoveOpatreniCislo, DokladStatus or DokladDruh, and it has
    ''' DokladDatumZaneseniEvidenceChronologicka where that class has DokladDatum.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RozpoctoveOpatreniType
        
        Private kapitolaField As KapitolaType
        
        Private rokField As RokType1
        
        Private dokladPuvodniCisloField As DokladPuvodniCislo1Type
        
        Private dokladPuvodniDatumField As DokladDatumType
        
        ''' <summary>
        ''' This is the third DokladDatumType field in the document family; here it sits in the
        ''' place that DokladDatum takes in DokladRozpoctovyType.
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
        
        ''' <summary>
        ''' Items use the shared RozpoctoveOpatreniPolozkaType, so the same lines can be sent here
        ''' and read back inside a DokladRozpoctovyType.
        ''' </summary>
        Private polozkaField() As RozpoctoveOpatreniPolozkaType
        
        Public Property Kapitola() As KapitolaType
            Get
                Return Me.kapitolaField
            End Get
            Set
                Me.kapitolaField = value
            End Set
        End Property
        
        Public Property Rok() As RokType1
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
        ''' Written as repeated Polozka elements straight under RozpoctoveOpatreni; nothing is
        ''' written when the array is Nothing or empty.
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
    ''' Envelope for a single message body. Item is typed Object, and the XmlElementAttribute
    ''' entries on it form a choice, so at most one body element appears and its name depends only
    ''' on the runtime type of the object assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RisreZpravaType
        
        ''' <summary>
        ''' Accepts any object, but only the nine mapped types can be serialized; any other type is
        ''' stored without complaint and XmlSerializer throws InvalidOperationException when it
        ''' writes the message. A Nothing item gives an envelope with no body element.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Element name to type table. On reading, the element name picks the concrete type; on
        ''' writing, the runtime type picks the name, so a RozpoctoveOpatreniIdentifikaceType
        ''' becomes RozpoctoveOpatreniDotaz and a ZpracovaniHlaseniType becomes ZpracovaniChyba.
        ''' Each type appears once, which keeps the writing side unambiguous; mapping a second name
        ''' to a type already listed would leave the serializer no way to choose a name from the
        ''' type alone.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Rezervace", GetType(RezervaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", GetType(RezervaceOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", GetType(RezervaceZmenaType)),  _
         System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", GetType(RezervaceZmenaOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", GetType(RozpoctoveOpatreniType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", GetType(RozpoctoveOpatreniIdentifikaceType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", GetType(RozpoctoveOpatreniOdpovedType)),  _
         System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", GetType(RozpoctoveOpatreniVypisType)),  _
         System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", GetType(ZpracovaniHlaseniType))>  _
        Public Property Item() As Object
            Get
                ' Callers tell message kinds apart with TypeOf Item Is checks before casting,
                ' since a DirectCast to the wrong one of the nine types throws
                ' InvalidCastException. With Option Strict Off, late-bound member access on this
                ' Object also compiles, and is only resolved, or fails, at run time.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Footer in the Cus namespace, not in Risre, made of signatures and attachments. The two
    ''' arrays are serialized in different shapes, as noted on each property.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class MessageFooterType
        
        Private signatureField() As SignatureType
        
        Private prilohyField() As PrilohaType
        
        ''' <summary>
        ''' Each signature becomes a sibling Signature element in the namespace that the XML
        ''' Signature standard defines for that element, overriding the Cus namespace the type would
        ''' otherwise give it. Signatures are flattened, with no wrapper, and none are written for a
        ''' Nothing or empty array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Signature", [Namespace]:="http://www.w3.org/2000/09/xmldsig#")>  _
        Public Property Signature() As SignatureType()
            Get
                Return Me.signatureField
            End Get
            Set
                Me.signatureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike Signature, attachments are wrapped: a Prilohy element holds one Priloha child per
        ''' array entry. IsNullable false makes the serializer skip Nothing entries rather than
        ''' write them as xsi:nil elements. A Nothing array leaves Prilohy out, while an empty array
        ''' writes an empty Prilohy element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Priloha", IsNullable:=false)>  _
        Public Property Prilohy() As PrilohaType()
            Get
                Return Me.prilohyField
            End Get
            Set
                Me.prilohyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Attachment: whatever BinarniDataType serializes, plus the popis attribute declared here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
    Public Class PrilohaType
        Inherits BinarniDataType
        
        ''' <summary>
        ''' Nothing here means no popis attribute is written at all.
        ''' </summary>
        Private popisField As String
        
        ''' <summary>
        ''' Written as an XML attribute rather than an element, and in qualified form, so it carries
        ''' the Cus namespace prefix instead of having no namespace as attributes do by default. The
        ''' lower-case property name is the attribute's name in the XML, so renaming the property
        ''' changes the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
        Public Property popis() As String
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property
    End Class
    
End Namespace
