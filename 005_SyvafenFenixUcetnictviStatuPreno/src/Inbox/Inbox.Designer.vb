Option Explicit On
Option Strict On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class CastLRadekType
        
        Private verejnaZakazkaCisloEvidencniVestnikField As VerejnaZakazkaCisloEvidencniVestnikType
        
        Private verejnaZakazkaCisloEvidencniProfilField As VerejnaZakazkaCisloEvidencniProfilType
        
        Private verejnaZakazkaCisloEvidencniEtrzisteField As VerejnaZakazkaCisloEvidencniEtrzisteType
        
        Private verejnaZakazkaNazevField As TextType
        
        Private projektDruhField As ProjektDruhType
        
        Private smlouvaDatumField As DatumType
        
        Private dodavatelNazevField As TextType
        
        Private dodavatelICField As SubjektICOType
        
        Private rokZahajeniField As RokType
        
        Private rokUkonceniField As RokType
        
        Private majetekPorizovanyOceneniSmlouvaField As FinancniCastkaType
        
        Private vydajePorizeniRokMinus4Field As FinancniCastkaType
        
        Private vydajePorizeniRokMinus3Field As FinancniCastkaType
        
        Private vydajePorizeniRokMinus2Field As FinancniCastkaType
        
        Private vydajePorizeniRokMinus1Field As FinancniCastkaType
        
        Private vydajePorizeniCelkemField As FinancniCastkaType
        
        Private platbaDostupnostPocatekField As RokType
        
        Private platbaDostupnostKonecField As RokType
        
        Private platbaDostupnostRokMinus4Field As FinancniCastkaType
        
        Private platbaDostupnostPorizeniMajetkuRokMinus4Field As FinancniCastkaType
        
        Private platbaDostupnostRokMinus3Field As FinancniCastkaType
        
        Private platbaDostupnostPorizeniMajetkuRokMinus3Field As FinancniCastkaType
        
        Private platbaDostupnostRokMinus2Field As FinancniCastkaType
        
        Private platbaDostupnostPorizeniMajetkuRokMinus2Field As FinancniCastkaType
        
        Private platbaDostupnostRokMinus1Field As FinancniCastkaType
        
        Private platbaDostupnostPorizeniMajetkuRokMinus1Field As FinancniCastkaType
        
        Private platbaDostupnostPorizeniMajetkuCelkemField As FinancniCastkaType
        
        Private platbyDalsiRokMinus4Field As FinancniCastkaType
        
        Private platbyDalsiRokMinus3Field As FinancniCastkaType
        
        Private platbyDalsiRokMinus2Field As FinancniCastkaType
        
        Private platbyDalsiRokMinus1Field As FinancniCastkaType
        
        Private platbyDalsiCelkemField As FinancniCastkaType
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VerejnaZakazkaCisloEvidencniVestnik() As VerejnaZakazkaCisloEvidencniVestnikType
            Get
                Return Me.verejnaZakazkaCisloEvidencniVestnikField
            End Get
            Set
                Me.verejnaZakazkaCisloEvidencniVestnikField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VerejnaZakazkaCisloEvidencniProfil() As VerejnaZakazkaCisloEvidencniProfilType
            Get
                Return Me.verejnaZakazkaCisloEvidencniProfilField
            End Get
            Set
                Me.verejnaZakazkaCisloEvidencniProfilField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VerejnaZakazkaCisloEvidencniEtrziste() As VerejnaZakazkaCisloEvidencniEtrzisteType
            Get
                Return Me.verejnaZakazkaCisloEvidencniEtrzisteField
            End Get
            Set
                Me.verejnaZakazkaCisloEvidencniEtrzisteField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>  _
        Public Property VerejnaZakazkaNazev() As TextType
            Get
                Return Me.verejnaZakazkaNazevField
            End Get
            Set
                Me.verejnaZakazkaNazevField = value
            End Set
        End Property
        
        Public Property ProjektDruh() As ProjektDruhType
            Get
                Return Me.projektDruhField
            End Get
            Set
                Me.projektDruhField = value
            End Set
        End Property
        
        Public Property SmlouvaDatum() As DatumType
            Get
                Return Me.smlouvaDatumField
            End Get
            Set
                Me.smlouvaDatumField = value
            End Set
        End Property
        
        Public Property DodavatelNazev() As TextType
            Get
                Return Me.dodavatelNazevField
            End Get
            Set
                Me.dodavatelNazevField = value
            End Set
        End Property
        
        Public Property DodavatelIC() As SubjektICOType
            Get
                Return Me.dodavatelICField
            End Get
            Set
                Me.dodavatelICField = value
            End Set
        End Property
        
        Public Property RokZahajeni() As RokType
            Get
                Return Me.rokZahajeniField
            End Get
            Set
                Me.rokZahajeniField = value
            End Set
        End Property
        
        Public Property RokUkonceni() As RokType
            Get
                Return Me.rokUkonceniField
            End Get
            Set
                Me.rokUkonceniField = value
            End Set
        End Property
        
        Public Property MajetekPorizovanyOceneniSmlouva() As FinancniCastkaType
            Get
                Return Me.majetekPorizovanyOceneniSmlouvaField
            End Get
            Set
                Me.majetekPorizovanyOceneniSmlouvaField = value
            End Set
        End Property
        
        Public Property VydajePorizeniRokMinus4() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus4Field
            End Get
            Set
                Me.vydajePorizeniRokMinus4Field = value
            End Set
        End Property
        
        Public Property VydajePorizeniRokMinus3() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus3Field
            End Get
            Set
                Me.vydajePorizeniRokMinus3Field = value
            End Set
        End Property
        
        Public Property VydajePorizeniRokMinus2() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus2Field
            End Get
            Set
                Me.vydajePorizeniRokMinus2Field = value
            End Set
        End Property
        
        Public Property VydajePorizeniRokMinus1() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniRokMinus1Field
            End Get
            Set
                Me.vydajePorizeniRokMinus1Field = value
            End Set
        End Property
        
        Public Property VydajePorizeniCelkem() As FinancniCastkaType
            Get
                Return Me.vydajePorizeniCelkemField
            End Get
            Set
                Me.vydajePorizeniCelkemField = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPocatek() As RokType
            Get
                Return Me.platbaDostupnostPocatekField
            End Get
            Set
                Me.platbaDostupnostPocatekField = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostKonec() As RokType
            Get
                Return Me.platbaDostupnostKonecField
            End Get
            Set
                Me.platbaDostupnostKonecField = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus4Field
            End Get
            Set
                Me.platbaDostupnostRokMinus4Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus4Field
            End Get
            Set
                Me.platbaDostupnostPorizeniMajetkuRokMinus4Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus3Field
            End Get
            Set
                Me.platbaDostupnostRokMinus3Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus3Field
            End Get
            Set
                Me.platbaDostupnostPorizeniMajetkuRokMinus3Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus2Field
            End Get
            Set
                Me.platbaDostupnostRokMinus2Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus2Field
            End Get
            Set
                Me.platbaDostupnostPorizeniMajetkuRokMinus2Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostRokMinus1Field
            End Get
            Set
                Me.platbaDostupnostRokMinus1Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPorizeniMajetkuRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuRokMinus1Field
            End Get
            Set
                Me.platbaDostupnostPorizeniMajetkuRokMinus1Field = value
            End Set
        End Property
        
        Public Property PlatbaDostupnostPorizeniMajetkuCelkem() As FinancniCastkaType
            Get
                Return Me.platbaDostupnostPorizeniMajetkuCelkemField
            End Get
            Set
                Me.platbaDostupnostPorizeniMajetkuCelkemField = value
            End Set
        End Property
        
        Public Property PlatbyDalsiRokMinus4() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus4Field
            End Get
            Set
                Me.platbyDalsiRokMinus4Field = value
            End Set
        End Property
        
        Public Property PlatbyDalsiRokMinus3() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus3Field
            End Get
            Set
                Me.platbyDalsiRokMinus3Field = value
            End Set
        End Property
        
        Public Property PlatbyDalsiRokMinus2() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus2Field
            End Get
            Set
                Me.platbyDalsiRokMinus2Field = value
            End Set
        End Property
        
        Public Property PlatbyDalsiRokMinus1() As FinancniCastkaType
            Get
                Return Me.platbyDalsiRokMinus1Field
            End Get
            Set
                Me.platbyDalsiRokMinus1Field = value
            End Set
        End Property
        
        Public Property PlatbyDalsiCelkem() As FinancniCastkaType
            Get
                Return Me.platbyDalsiCelkemField
            End Get
            Set
                Me.platbyDalsiCelkemField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class CastKRadekType
        
        Private veritelICField As SubjektICOType
        
        Private veritelNazevField As TextType
        
        Private dluznikICField As SubjektICOType
        
        Private dluznikNazevField As TextType
        
        Private garanceDatumField As DatumType
        
        Private pohledavkaZajistenaHodnotaNominalniField As FinancniCastkaType
        
        Private plneniDatumField As DatumType
        
        Private plneniHodnotaField As FinancniCastkaType
        
        Private plneniHodnotaCelkemField As FinancniCastkaType
        
        Private nastrojDluhovyField As NastrojDluhovyType
        
        Public Property VeritelIC() As SubjektICOType
            Get
                Return Me.veritelICField
            End Get
            Set
                Me.veritelICField = value
            End Set
        End Property
        
        Public Property VeritelNazev() As TextType
            Get
                Return Me.veritelNazevField
            End Get
            Set
                Me.veritelNazevField = value
            End Set
        End Property
        
        Public Property DluznikIC() As SubjektICOType
            Get
                Return Me.dluznikICField
            End Get
            Set
                Me.dluznikICField = value
            End Set
        End Property
        
        Public Property DluznikNazev() As TextType
            Get
                Return Me.dluznikNazevField
            End Get
            Set
                Me.dluznikNazevField = value
            End Set
        End Property
        
        Public Property GaranceDatum() As DatumType
            Get
                Return Me.garanceDatumField
            End Get
            Set
                Me.garanceDatumField = value
            End Set
        End Property
        
        Public Property PohledavkaZajistenaHodnotaNominalni() As FinancniCastkaType
            Get
                Return Me.pohledavkaZajistenaHodnotaNominalniField
            End Get
            Set
                Me.pohledavkaZajistenaHodnotaNominalniField = value
            End Set
        End Property
        
        Public Property PlneniDatum() As DatumType
            Get
                Return Me.plneniDatumField
            End Get
            Set
                Me.plneniDatumField = value
            End Set
        End Property
        
        Public Property PlneniHodnota() As FinancniCastkaType
            Get
                Return Me.plneniHodnotaField
            End Get
            Set
                Me.plneniHodnotaField = value
            End Set
        End Property
        
        Public Property PlneniHodnotaCelkem() As FinancniCastkaType
            Get
                Return Me.plneniHodnotaCelkemField
            End Get
            Set
                Me.plneniHodnotaCelkemField = value
            End Set
        End Property
        
        Public Property NastrojDluhovy() As NastrojDluhovyType
            Get
                Return Me.nastrojDluhovyField
            End Get
            Set
                Me.nastrojDluhovyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class CastJPolozkaType
        
        Private vynosyPreceneniHodnotaRealnaField As FinancniCastkaType
        
        Private vynosyPreceneniHodnotaRealnaMajetekProdej64Field As FinancniCastkaType
        
        Private vynosyPreceneniHodnotaRealnaOstatniField As FinancniCastkaType
        
        Public Property VynosyPreceneniHodnotaRealna() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaField
            End Get
            Set
                Me.vynosyPreceneniHodnotaRealnaField = value
            End Set
        End Property
        
        Public Property VynosyPreceneniHodnotaRealnaMajetekProdej64() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaMajetekProdej64Field
            End Get
            Set
                Me.vynosyPreceneniHodnotaRealnaMajetekProdej64Field = value
            End Set
        End Property
        
        Public Property VynosyPreceneniHodnotaRealnaOstatni() As FinancniCastkaType
            Get
                Return Me.vynosyPreceneniHodnotaRealnaOstatniField
            End Get
            Set
                Me.vynosyPreceneniHodnotaRealnaOstatniField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.vynosyPreceneniHodnotaRealnaField = New FinancniCastkaType()
            Me.vynosyPreceneniHodnotaRealnaMajetekProdej64Field = New FinancniCastkaType()
            Me.vynosyPreceneniHodnotaRealnaOstatniField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class CastIPolozkaType
        
        Private nakladyPreceneniHodnotaRealnaField As FinancniCastkaType
        
        Private nakladyPreceneniHodnotaRealnaMajetekProdej64Field As FinancniCastkaType
        
        Private nakladyPreceneniHodnotaRealnaOstatniField As FinancniCastkaType
        
        Public Property NakladyPreceneniHodnotaRealna() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaField
            End Get
            Set
                Me.nakladyPreceneniHodnotaRealnaField = value
            End Set
        End Property
        
        Public Property NakladyPreceneniHodnotaRealnaMajetekProdej64() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaMajetekProdej64Field
            End Get
            Set
                Me.nakladyPreceneniHodnotaRealnaMajetekProdej64Field = value
            End Set
        End Property
        
        Public Property NakladyPreceneniHodnotaRealnaOstatni() As FinancniCastkaType
            Get
                Return Me.nakladyPreceneniHodnotaRealnaOstatniField
            End Get
            Set
                Me.nakladyPreceneniHodnotaRealnaOstatniField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.nakladyPreceneniHodnotaRealnaField = New FinancniCastkaType()
            Me.nakladyPreceneniHodnotaRealnaMajetekProdej64Field = New FinancniCastkaType()
            Me.nakladyPreceneniHodnotaRealnaOstatniField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFGType
        
        Private fondStavPocatecniField As FinancniCastkaType
        
        Private fondTvorbaField As PolozkaFGTypeFondTvorba
        
        Private fondCerpaniField As PolozkaFGTypeFondCerpani
        
        Private fondStavKonecnyField As FinancniCastkaType
        
        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set
                Me.fondStavPocatecniField = value
            End Set
        End Property
        
        Public Property FondTvorba() As PolozkaFGTypeFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set
                Me.fondTvorbaField = value
            End Set
        End Property
        
        Public Property FondCerpani() As PolozkaFGTypeFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set
                Me.fondCerpaniField = value
            End Set
        End Property
        
        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set
                Me.fondStavKonecnyField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.fondStavKonecnyField = New FinancniCastkaType()
            Me.fondCerpaniField = New PolozkaFGTypeFondCerpani()
            Me.fondTvorbaField = New PolozkaFGTypeFondTvorba()
            Me.fondStavPocatecniField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFGTypeFondTvorba
        
        Private fondTvorbaSoucetField As FinancniCastkaType
        
        Private hospodareniPrebytekLetaMinulaField As FinancniCastkaType
        
        Private prijmyRokBeznyVyuzitiBudouciField As FinancniCastkaType
        
        Private rozpocetPrevodyUcelovePenezniFondyField As FinancniCastkaType
        
        Private ostatniField As FinancniCastkaType
        
        Public Property FondTvorbaSoucet() As FinancniCastkaType
            Get
                Return Me.fondTvorbaSoucetField
            End Get
            Set
                Me.fondTvorbaSoucetField = value
            End Set
        End Property
        
        Public Property HospodareniPrebytekLetaMinula() As FinancniCastkaType
            Get
                Return Me.hospodareniPrebytekLetaMinulaField
            End Get
            Set
                Me.hospodareniPrebytekLetaMinulaField = value
            End Set
        End Property
        
        Public Property PrijmyRokBeznyVyuzitiBudouci() As FinancniCastkaType
            Get
                Return Me.prijmyRokBeznyVyuzitiBudouciField
            End Get
            Set
                Me.prijmyRokBeznyVyuzitiBudouciField = value
            End Set
        End Property
        
        Public Property RozpocetPrevodyUcelovePenezniFondy() As FinancniCastkaType
            Get
                Return Me.rozpocetPrevodyUcelovePenezniFondyField
            End Get
            Set
                Me.rozpocetPrevodyUcelovePenezniFondyField = value
            End Set
        End Property
        
        Public Property Ostatni() As FinancniCastkaType
            Get
                Return Me.ostatniField
            End Get
            Set
                Me.ostatniField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.hospodareniPrebytekLetaMinulaField = New FinancniCastkaType()
            Me.fondTvorbaSoucetField = New FinancniCastkaType()
            Me.prijmyRokBeznyVyuzitiBudouciField = New FinancniCastkaType()
            Me.rozpocetPrevodyUcelovePenezniFondyField = New FinancniCastkaType()
            Me.ostatniField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFGTypeFondCerpani
        
        Private fondCerpaniSoucetField As FinancniCastkaType
        
        Public Property FondCerpaniSoucet() As FinancniCastkaType
            Get
                Return Me.fondCerpaniSoucetField
            End Get
            Set
                Me.fondCerpaniSoucetField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.fondCerpaniSoucetField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFEFType
        
        Private itemField As Object
        
        <System.Xml.Serialization.XmlElementAttribute("polozkaFE", GetType(PolozkaFEFTypePolozkaFE)),  _
         System.Xml.Serialization.XmlElementAttribute("polozkaFF", GetType(PolozkaFEFTypePolozkaFF))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFEFTypePolozkaFE
        
        Private fondStavPocatecniField As FinancniCastkaType
        
        Private fondTvorbaField As PolozkaFEFTypePolozkaFEFondTvorba
        
        Private fondCerpaniField As PolozkaFEFTypePolozkaFEFondCerpani
        
        Private fondStavKonecnyField As FinancniCastkaType
        
        Public Property FondStavPocatecni() As FinancniCastkaType
            Get
                Return Me.fondStavPocatecniField
            End Get
            Set
                Me.fondStavPocatecniField = value
            End Set
        End Property
        
        Public Property FondTvorba() As PolozkaFEFTypePolozkaFEFondTvorba
            Get
                Return Me.fondTvorbaField
            End Get
            Set
                Me.fondTvorbaField = value
            End Set
        End Property
        
        Public Property FondCerpani() As PolozkaFEFTypePolozkaFEFondCerpani
            Get
                Return Me.fondCerpaniField
            End Get
            Set
                Me.fondCerpaniField = value
            End Set
        End Property
        
        Public Property FondStavKonecny() As FinancniCastkaType
            Get
                Return Me.fondStavKonecnyField
            End Get
            Set
                Me.fondStavKonecnyField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.fondStavKonecnyField = New FinancniCastkaType()
            Me.fondCerpaniField = New PolozkaFEFTypePolozkaFEFondCerpani()
            Me.fondTvorbaField = New PolozkaFEFTypePolozkaFEFondTvorba()
            Me.fondStavPocatecniField = New FinancniCastkaType()
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaFEFTypePolozkaFEFondTvorba
        
        Private fondTvorbaSoucetField As FinancniCastkaType
        
        Private vysledekHospodarskyZlepsenyField As FinancniCastkaType
        
        Private odpisDlouhodobyMajetekField As FinancniCastkaType
        
        Private vynosyProdejDlouhodobyMajetekField As FinancniCastkaType
        
        Private daryPenezniField As FinancniCastkaType
        
        Private vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField As FinancniCastkaType
        
        Private vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField As FinancniCastkaType
        
        Private prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField As FinancniCastkaType
        
        Private ostatniField As FinancniCastkaType
        
        Public Property FondTvorbaSoucet() As FinancniCastkaType
            Get
                Return Me.fondTvorbaSoucetField
            End Get
            Set
                Me.fondTvorbaSoucetField = value
            End Set
        End Property
        
        Public Property VysledekHospodarskyZlepseny() As FinancniCastkaType
            Get
                Return Me.vysledekHospodarskyZlepsenyField
            End Get
            Set
                Me.vysledekHospodarskyZlepsenyField = value
            End Set
        End Property
        
        Public Property OdpisDlouhodobyMajetek() As FinancniCastkaType
            Get
                Return Me.odpisDlouhodobyMajetekField
            End Get
            Set
                Me.odpisDlouhodobyMajetekField = value
            End Set
        End Property
        
        Public Property VynosyProdejDlouhodobyMajetek() As FinancniCastkaType
            Get
                Return Me.vynosyProdejDlouhodobyMajetekField
            End Get
            Set
                Me.vynosyProdejDlouhodobyMajetekField = value
            End Set
        End Property
        
        Public Property DaryPenezni() As FinancniCastkaType
            Get
                Return Me.daryPenezniField
            End Get
            Set
                Me.daryPenezniField = value
            End Set
        End Property
        
        Public Property VynosSbirkyVerejneZhodnoceniDlouhodobehoMajetku() As FinancniCastkaType
            Get
                Return Me.vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField
            End Get
            Set
                Me.vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField = value
            End Set
        End Property
        
        Public Property VynosProdejNemovitostiZhodnoceniDlouhodobehoMajetku() As FinancniCastkaType
            Get
                Return Me.vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField
            End Get
            Set
                Me.vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField = value
            End Set
        End Property
        
        Public Property ProstredkyZahranicniUceloveZhodnoceniMajetekDlouhodoby() As FinancniCastkaType
            Get
                Return Me.prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField
            End Get
            Set
                Me.prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField = value
            End Set
        End Property
        
        Public Property Ostatni() As FinancniCastkaType
            Get
                Return Me.ostatniField
            End Get
            Set
                Me.ostatniField = value
            End Set
        End Property
        
        Public Sub New()
            MyBase.New
            Me.vynosProdejNemovitostiZhodnoceniDlouhodobehoMajetkuField = New FinancniCastkaType()
            Me.vynosSbirkyVerejneZhodnoceniDlouhodobehoMajetkuField = New FinancniCastkaType()
            Me.daryPenezniField = New FinancniCastkaType()
            Me.vynosyProdejDlouhodobyMajetekField = New FinancniCastkaType()
            Me.odpisDlouhodobyMajetekField = New FinancniCastkaType()
            Me.vysledekHospodarskyZlepsenyField = New FinancniCastkaType()
            Me.fondTvorbaSoucetField = New FinancniCastkaType()
            Me.prostredkyZahranicniUceloveZhodnoceniMajetekDlouhodobyField = New FinancniCastkaType()
            Me.ostatniField = New FinancniCastkaType()
        End Sub
    End Class
End Namespace
