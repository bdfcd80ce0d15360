using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RezervaceType {
    
    private RezervaceTypType rezervaceTypField;
    
    private RezervaceDruhType rezervaceDruhField;
    
    private DokladPuvodniCislo1Type dokladPuvodniCisloField;
    
    private RozpocetAktualizaceDatumType rozpocetAktualizaceDatumField;
    
    private Poznamka1Type poznamkaField;
    
    private Popis1Type popisField;
    
    private ZakazkaVerejnaCisloEvidencni1Type zakazkaVerejnaCisloEvidencniField;
    
    private PriznakType kontrolaRidiciPriznakField;
    
    private PriznakType rezervaceInkasniPriznakField;
    
    private OrganizaceInkasujiciUcetBankovniCislo1Type organizaceInkasujiciUcetBankovniCisloField;
    
    private OrganizaceInkasujiciUcetBankaKod1Type organizaceInkasujiciUcetBankaKodField;
    
    private SymbolVariabilni1Type symbolVariabilniField;
    
    private SymbolSpecificky1Type symbolSpecifickyField;
    
    private RezervacePolozkaType[] polozkaField;
    
    /// <remarks/>
    public RezervaceTypType RezervaceTyp {
        get {
            return this.rezervaceTypField;
        }
        set {
            this.rezervaceTypField = value;
        }
    }
    
    /// <remarks/>
    public RezervaceDruhType RezervaceDruh {
        get {
            return this.rezervaceDruhField;
        }
        set {
            this.rezervaceDruhField = value;
        }
    }
    
    /// <remarks/>
    public DokladPuvodniCislo1Type DokladPuvodniCislo {
        get {
            return this.dokladPuvodniCisloField;
        }
        set {
            this.dokladPuvodniCisloField = value;
        }
    }
    
    /// <remarks/>
    public RozpocetAktualizaceDatumType RozpocetAktualizaceDatum {
        get {
            return this.rozpocetAktualizaceDatumField;
        }
        set {
            this.rozpocetAktualizaceDatumField = value;
        }
    }
    
    /// <remarks/>
    public Poznamka1Type Poznamka {
        get {
            return this.poznamkaField;
        }
        set {
            this.poznamkaField = value;
        }
    }
    
    /// <remarks/>
    public Popis1Type Popis {
        get {
            return this.popisField;
        }
        set {
            this.popisField = value;
        }
    }
    
    /// <remarks/>
    public ZakazkaVerejnaCisloEvidencni1Type ZakazkaVerejnaCisloEvidencni {
        get {
            return this.zakazkaVerejnaCisloEvidencniField;
        }
        set {
            this.zakazkaVerejnaCisloEvidencniField = value;
        }
    }
    
    /// <remarks/>
    public PriznakType KontrolaRidiciPriznak {
        get {
            return this.kontrolaRidiciPriznakField;
        }
        set {
            this.kontrolaRidiciPriznakField = value;
        }
    }
    
    /// <remarks/>
    public PriznakType RezervaceInkasniPriznak {
        get {
            return this.rezervaceInkasniPriznakField;
        }
        set {
            this.rezervaceInkasniPriznakField = value;
        }
    }
    
    /// <remarks/>
    public OrganizaceInkasujiciUcetBankovniCislo1Type OrganizaceInkasujiciUcetBankovniCislo {
        get {
            return this.organizaceInkasujiciUcetBankovniCisloField;
        }
        set {
            this.organizaceInkasujiciUcetBankovniCisloField = value;
        }
    }
    
    /// <remarks/>
    public OrganizaceInkasujiciUcetBankaKod1Type OrganizaceInkasujiciUcetBankaKod {
        get {
            return this.organizaceInkasujiciUcetBankaKodField;
        }
        set {
            this.organizaceInkasujiciUcetBankaKodField = value;
        }
    }
    
    /// <remarks/>
    public SymbolVariabilni1Type SymbolVariabilni {
        get {
            return this.symbolVariabilniField;
        }
        set {
            this.symbolVariabilniField = value;
        }
    }
    
    /// <remarks/>
    public SymbolSpecificky1Type SymbolSpecificky {
        get {
            return this.symbolSpecifickyField;
        }
        set {
            this.symbolSpecifickyField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("Polozka")]
    public RezervacePolozkaType[] Polozka {
        get {
            return this.polozkaField;
        }
        set {
            this.polozkaField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class DokladRozpoctovyType {
    
    private KapitolaType kapitolaField;
    
    private RokType1 rokField;
    
    private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;
    
    private DokladPuvodniCislo1Type dokladPuvodniCisloField;
    
    private DokladDatumType dokladPuvodniDatumField;
    
    private DokladDatumType dokladDatumField;
    
    private DokladStatusType dokladStatusField;
    
    private DokladDruhType dokladDruhField;
    
    private OperaceTypType operaceTypField;
    
    private CisloJednaciType cisloJednaciOrganizacniSlozkaStatuField;
    
    private CisloJednaciType cisloJednaciKapitolaField;
    
    private PracovnikOrganizacniSlozkaStatuType pracovnikOrganizacniSlozkaStatuField;
    
    private PracovnikKapitolaType pracovnikKapitolaField;
    
    private DokladTextType dokladTextField;
    
    private TextDoprovodnyType textDoprovodnyField;
    
    private AplikaceHlavickaCisloType aplikaceHlavickaCisloField;
    
    private AplikaceHlavickaRokType aplikaceHlavickaRokField;
    
    private DokladOpravnyCisloType dokladOpravnyCisloField;
    
    private RozpoctoveOpatreniPolozkaType[] polozkaField;
    
    /// <remarks/>
    public KapitolaType Kapitola {
        get {
            return this.kapitolaField;
        }
        set {
            this.kapitolaField = value;
        }
    }
    
    /// <remarks/>
    public RokType1 Rok {
        get {
            return this.rokField;
        }
        set {
            this.rokField = value;
        }
    }
    
    /// <remarks/>
    public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
        get {
            return this.rozpoctoveOpatreniCisloField;
        }
        set {
            this.rozpoctoveOpatreniCisloField = value;
        }
    }
    
    /// <remarks/>
    public DokladPuvodniCislo1Type DokladPuvodniCislo {
        get {
            return this.dokladPuvodniCisloField;
        }
        set {
            this.dokladPuvodniCisloField = value;
        }
    }
    
    /// <remarks/>
    public DokladDatumType DokladPuvodniDatum {
        get {
            return this.dokladPuvodniDatumField;
        }
        set {
            this.dokladPuvodniDatumField = value;
        }
    }
    
    /// <remarks/>
    public DokladDatumType DokladDatum {
        get {
            return this.dokladDatumField;
        }
        set {
            this.dokladDatumField = value;
        }
    }
    
    /// <remarks/>
    public DokladStatusType DokladStatus {
        get {
            return this.dokladStatusField;
        }
        set {
            this.dokladStatusField = value;
        }
    }
    
    /// <remarks/>
    public DokladDruhType DokladDruh {
        get {
            return this.dokladDruhField;
        }
        set {
            this.dokladDruhField = value;
        }
    }
    
    /// <remarks/>
    public OperaceTypType OperaceTyp {
        get {
            return this.operaceTypField;
        }
        set {
            this.operaceTypField = value;
        }
    }
    
    /// <remarks/>
    public CisloJednaciType CisloJednaciOrganizacniSlozkaStatu {
        get {
            return this.cisloJednaciOrganizacniSlozkaStatuField;
        }
        set {
            this.cisloJednaciOrganizacniSlozkaStatuField = value;
        }
    }
    
    /// <remarks/>
    public CisloJednaciType CisloJednaciKapitola {
        get {
            return this.cisloJednaciKapitolaField;
        }
        set {
            this.cisloJednaciKapitolaField = value;
        }
    }
    
    /// <remarks/>
    public PracovnikOrganizacniSlozkaStatuType PracovnikOrganizacniSlozkaStatu {
        get {
            return this.pracovnikOrganizacniSlozkaStatuField;
        }
        set {
            this.pracovnikOrganizacniSlozkaStatuField = value;
        }
    }
    
    /// <remarks/>
    public PracovnikKapitolaType PracovnikKapitola {
        get {
            return this.pracovnikKapitolaField;
        }
        set {
            this.pracovnikKapitolaField = value;
        }
    }
    
    /// <remarks/>
    public DokladTextType DokladText {
        get {
            return this.dokladTextField;
        }
        set {
            this.dokladTextField = value;
        }
    }
    
    /// <remarks/>
    public TextDoprovodnyType TextDoprovodny {
        get {
            return this.textDoprovodnyField;
        }
        set {
            this.textDoprovodnyField = value;
        }
    }
    
    /// <remarks/>
    public AplikaceHlavickaCisloType AplikaceHlavickaCislo {
        get {
            return this.aplikaceHlavickaCisloField;
        }
        set {
            this.aplikaceHlavickaCisloField = value;
        }
    }
    
    /// <remarks/>
    public AplikaceHlavickaRokType AplikaceHlavickaRok {
        get {
            return this.aplikaceHlavickaRokField;
        }
        set {
            this.aplikaceHlavickaRokField = value;
        }
    }
    
    /// <remarks/>
    public DokladOpravnyCisloType DokladOpravnyCislo {
        get {
            return this.dokladOpravnyCisloField;
        }
        set {
            this.dokladOpravnyCisloField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("Polozka")]
    public RozpoctoveOpatreniPolozkaType[] Polozka {
        get {
            return this.polozkaField;
        }
        set {
            this.polozkaField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RozpoctoveOpatreniPolozkaType {
    
    private RozpoctoveOpatreniPolozkaCisloType cisloField;
    
    private CastkaType castkaField;
    
    private PolozkaRozpoctovaType polozkaRozpoctovaField;
    
    private MistoFinancniType mistoFinancniField;
    
    private ZdrojType1 zdrojField;
    
    private Ucel1Type ucelField;
    
    private EdsSmvsAkce1Type edsSmvsAkceField;
    
    private ParagrafType paragrafField;
    
    private RozpocetDruhType rozpocetDruhField;
    
    private StrukturaPrijmovaVydajovaType strukturaPrijmovaVydajovaField;
    
    private EdsSmvsDokladCislo1Type edsSmvsDokladCisloField;
    
    private RozpoctoveOpatreniPolozkaTextType textField;
    
    private NarokDruhType narokDruhField;
    
    /// <remarks/>
    public RozpoctoveOpatreniPolozkaCisloType Cislo {
        get {
            return this.cisloField;
        }
        set {
            this.cisloField = value;
        }
    }
    
    /// <remarks/>
    public CastkaType Castka {
        get {
            return this.castkaField;
        }
        set {
            this.castkaField = value;
        }
    }
    
    /// <remarks/>
    public PolozkaRozpoctovaType PolozkaRozpoctova {
        get {
            return this.polozkaRozpoctovaField;
        }
        set {
            this.polozkaRozpoctovaField = value;
        }
    }
    
    /// <remarks/>
    public MistoFinancniType MistoFinancni {
        get {
            return this.mistoFinancniField;
        }
        set {
            this.mistoFinancniField = value;
        }
    }
    
    /// <remarks/>
    public ZdrojType1 Zdroj {
        get {
            return this.zdrojField;
        }
        set {
            this.zdrojField = value;
        }
    }
    
    /// <remarks/>
    public Ucel1Type Ucel {
        get {
            return this.ucelField;
        }
        set {
            this.ucelField = value;
        }
    }
    
    /// <remarks/>
    public EdsSmvsAkce1Type EdsSmvsAkce {
        get {
            return this.edsSmvsAkceField;
        }
        set {
            this.edsSmvsAkceField = value;
        }
    }
    
    /// <remarks/>
    public ParagrafType Paragraf {
        get {
            return this.paragrafField;
        }
        set {
            this.paragrafField = value;
        }
    }
    
    /// <remarks/>
    public RozpocetDruhType RozpocetDruh {
        get {
            return this.rozpocetDruhField;
        }
        set {
            this.rozpocetDruhField = value;
        }
    }
    
    /// <remarks/>
    public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
        get {
            return this.strukturaPrijmovaVydajovaField;
        }
        set {
            this.strukturaPrijmovaVydajovaField = value;
        }
    }
    
    /// <remarks/>
    public EdsSmvsDokladCislo1Type EdsSmvsDokladCislo {
        get {
            return this.edsSmvsDokladCisloField;
        }
        set {
            this.edsSmvsDokladCisloField = value;
        }
    }
    
    /// <remarks/>
    public RozpoctoveOpatreniPolozkaTextType Text {
        get {
            return this.textField;
        }
        set {
            this.textField = value;
        }
    }
    
    /// <remarks/>
    public NarokDruhType NarokDruh {
        get {
            return this.narokDruhField;
        }
        set {
            this.narokDruhField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RozpoctoveOpatreniVypisType {
    
    private DokladRozpoctovyType dokladRozpoctovyField;
    
    private ZpracovaniHlaseniType zpracovaniVysledekField;

    /// <remarks/>
    public DokladRozpoctovyType DokladRozpoctovy {
        get {
            return this.dokladRozpoctovyField;
        }
        set {
            this.dokladRozpoctovyField = value;
        }
    }

    /// <remarks/>
    public ZpracovaniHlaseniType ZpracovaniVysledek {
        get {
            return this.zpracovaniVysledekField;
        }
        set {
            this.zpracovaniVysledekField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RozpoctoveOpatreniIdentifikaceType {
    
    private KapitolaType kapitolaField;
    
    private RokType1 rokField;
    
    private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;
    
    /// <remarks/>
    public KapitolaType Kapitola {
        get {
            return this.kapitolaField;
        }
        set {
            this.kapitolaField = value;
        }
    }
    
    /// <remarks/>
    public RokType1 Rok {
        get {
            return this.rokField;
        }
        set {
            this.rokField = value;
        }
    }
    
    /// <remarks/>
    public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
        get {
            return this.rozpoctoveOpatreniCisloField;
        }
        set {
            this.rozpoctoveOpatreniCisloField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class DokladRozpoctovyStavType {
    
    private KapitolaType kapitolaField;
    
    private RokType1 rokField;
    
    private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;
    
    private DokladDatumType dokladDatumField;
    
    private DokladStatusType dokladStatusField;
    
    private DokladDruhType dokladDruhField;
    
    /// <remarks/>
    public KapitolaType Kapitola {
        get {
            return this.kapitolaField;
        }
        set {
            this.kapitolaField = value;
        }
    }
    
    /// <remarks/>
    public RokType1 Rok {
        get {
            return this.rokField;
        }
        set {
            this.rokField = value;
        }
    }
    
    /// <remarks/>
    public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
        get {
            return this.rozpoctoveOpatreniCisloField;
        }
        set {
            this.rozpoctoveOpatreniCisloField = value;
        }
    }
    
    /// <remarks/>
    public DokladDatumType DokladDatum {
        get {
            return this.dokladDatumField;
        }
        set {
            this.dokladDatumField = value;
        }
    }
    
    /// <remarks/>
    public DokladStatusType DokladStatus {
        get {
            return this.dokladStatusField;
        }
        set {
            this.dokladStatusField = value;
        }
    }
    
    /// <remarks/>
    public DokladDruhType DokladDruh {
        get {
            return this.dokladDruhField;
        }
        set {
            this.dokladDruhField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RozpoctoveOpatreniOdpovedType {
    
    private DokladRozpoctovyStavType dokladRozpoctovyStavField;
    
    private ZpracovaniHlaseniType zpracovaniVysledekField;

    /// <remarks/>
    public DokladRozpoctovyStavType DokladRozpoctovyStav {
        get {
            return this.dokladRozpoctovyStavField;
        }
        set {
            this.dokladRozpoctovyStavField = value;
        }
    }

    /// <remarks/>
    public ZpracovaniHlaseniType ZpracovaniVysledek {
        get {
            return this.zpracovaniVysledekField;
        }
        set {
            this.zpracovaniVysledekField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RozpoctoveOpatreniType {
    
    private KapitolaType kapitolaField;
    
    private RokType1 rokField;
    
    private DokladPuvodniCislo1Type dokladPuvodniCisloField;
    
    private DokladDatumType dokladPuvodniDatumField;
    
    private DokladDatumType dokladDatumZaneseniEvidenceChronologickaField;
    
    private OperaceTypType operaceTypField;
    
    private CisloJednaciType cisloJednaciOrganizacniSlozkaStatuField;
    
    private CisloJednaciType cisloJednaciKapitolaField;
    
    private PracovnikOrganizacniSlozkaStatuType pracovnikOrganizacniSlozkaStatuField;
    
    private PracovnikKapitolaType pracovnikKapitolaField;
    
    private DokladTextType dokladTextField;
    
    private TextDoprovodnyType textDoprovodnyField;
    
    private AplikaceHlavickaCisloType aplikaceHlavickaCisloField;
    
    private AplikaceHlavickaRokType aplikaceHlavickaRokField;
    
    private DokladOpravnyCisloType dokladOpravnyCisloField;
    
    private RozpoctoveOpatreniPolozkaType[] polozkaField;
    
    /// <remarks/>
    public KapitolaType Kapitola {
        get {
            return this.kapitolaField;
        }
        set {
            this.kapitolaField = value;
        }
    }
    
    /// <remarks/>
    public RokType1 Rok {
        get {
            return this.rokField;
        }
        set {
            this.rokField = value;
        }
    }
    
    /// <remarks/>
    public DokladPuvodniCislo1Type DokladPuvodniCislo {
        get {
            return this.dokladPuvodniCisloField;
        }
        set {
            this.dokladPuvodniCisloField = value;
        }
    }
    
    /// <remarks/>
    public DokladDatumType DokladPuvodniDatum {
        get {
            return this.dokladPuvodniDatumField;
        }
        set {
            this.dokladPuvodniDatumField = value;
        }
    }
    
    /// <remarks/>
    public DokladDatumType DokladDatumZaneseniEvidenceChronologicka {
        get {
            return this.dokladDatumZaneseniEvidenceChronologickaField;
        }
        set {
            this.dokladDatumZaneseniEvidenceChronologickaField = value;
        }
    }
    
    /// <remarks/>
    public OperaceTypType OperaceTyp {
        get {
            return this.operaceTypField;
        }
        set {
            this.operaceTypField = value;
        }
    }
    
    /// <remarks/>
    public CisloJednaciType CisloJednaciOrganizacniSlozkaStatu {
        get {
            return this.cisloJednaciOrganizacniSlozkaStatuField;
        }
        set {
            this.cisloJednaciOrganizacniSlozkaStatuField = value;
        }
    }
    
    /// <remarks/>
    public CisloJednaciType CisloJednaciKapitola {
        get {
            return this.cisloJednaciKapitolaField;
        }
        set {
            this.cisloJednaciKapitolaField = value;
        }
    }
    
    /// <remarks/>
    public PracovnikOrganizacniSlozkaStatuType PracovnikOrganizacniSlozkaStatu {
        get {
            return this.pracovnikOrganizacniSlozkaStatuField;
        }
        set {
            this.pracovnikOrganizacniSlozkaStatuField = value;
        }
    }
    
    /// <remarks/>
    public PracovnikKapitolaType PracovnikKapitola {
        get {
            return this.pracovnikKapitolaField;
        }
        set {
            this.pracovnikKapitolaField = value;
        }
    }
    
    /// <remarks/>
    public DokladTextType DokladText {
        get {
            return this.dokladTextField;
        }
        set {
            this.dokladTextField = value;
        }
    }
    
    /// <remarks/>
    public TextDoprovodnyType TextDoprovodny {
        get {
            return this.textDoprovodnyField;
        }
        set {
            this.textDoprovodnyField = value;
        }
    }
    
    /// <remarks/>
    public AplikaceHlavickaCisloType AplikaceHlavickaCislo {
        get {
            return this.aplikaceHlavickaCisloField;
        }
        set {
            this.aplikaceHlavickaCisloField = value;
        }
    }
    
    /// <remarks/>
    public AplikaceHlavickaRokType AplikaceHlavickaRok {
        get {
            return this.aplikaceHlavickaRokField;
        }
        set {
            this.aplikaceHlavickaRokField = value;
        }
    }
    
    /// <remarks/>
    public DokladOpravnyCisloType DokladOpravnyCislo {
        get {
            return this.dokladOpravnyCisloField;
        }
        set {
            this.dokladOpravnyCisloField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("Polozka")]
    public RozpoctoveOpatreniPolozkaType[] Polozka {
        get {
            return this.polozkaField;
        }
        set {
            this.polozkaField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
public partial class RisreZpravaType {
    
    private object itemField;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("Rezervace", typeof(RezervaceType))]
    [System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", typeof(RezervaceOdpovedType))]
    [System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", typeof(RezervaceZmenaType))]
    [System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", typeof(RezervaceZmenaOdpovedType))]
    [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", typeof(RozpoctoveOpatreniType))]
    [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", typeof(RozpoctoveOpatreniIdentifikaceType))]
    [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", typeof(RozpoctoveOpatreniOdpovedType))]
    [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", typeof(RozpoctoveOpatreniVypisType))]
    [System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", typeof(ZpracovaniHlaseniType))]
    public object Item {
        get {
            return this.itemField;
        }
        set {
            this.itemField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(PrilohaType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(GrafikaType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(ZvukType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(VideoType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(ObrazType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(EncryptedMessageType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType1))]
public partial class BinarniDataType {
    
    private string dataFormatField;
    
    private string souborJmenoField;
    
    private string encodingField;
    
    private string characterSetField;
    
    private string kodMIMEField;
    
    private string objektIDField;
    
    private System.Xml.XmlAttribute[] anyAttrField;
    
    private byte[] valueField;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
    public string dataFormat {
        get {
            return this.dataFormatField;
        }
        set {
            this.dataFormatField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string souborJmeno {
        get {
            return this.souborJmenoField;
        }
        set {
            this.souborJmenoField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string encoding {
        get {
            return this.encodingField;
        }
        set {
            this.encodingField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string characterSet {
        get {
            return this.characterSetField;
        }
        set {
            this.characterSetField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string kodMIME {
        get {
            return this.kodMIMEField;
        }
        set {
            this.kodMIMEField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
    public string objektID {
        get {
            return this.objektIDField;
        }
        set {
            this.objektIDField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAnyAttributeAttribute()]
    public System.Xml.XmlAttribute[] AnyAttr {
        get {
            return this.anyAttrField;
        }
        set {
            this.anyAttrField = value;
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTextAttribute(DataType="base64Binary")]
    public byte[] Value {
        get {
            return this.valueField;
        }
        set {
            this.valueField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
public partial class PrilohaType : BinarniDataType {
    
    private string popisField;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
    public string popis {
        get {
            return this.popisField;
        }
        set {
            this.popisField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
public partial class EncryptedMessageType : BinarniDataType {
    
    private string keyIdField;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string keyId {
        get {
            return this.keyIdField;
        }
        set {
            this.keyIdField = value;
        }
    }
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(TypeName="BinarniDataType", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
public partial class BinarniDataType1 : BinarniDataType {
}

/// <remarks/>
[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
public partial class CastIIIType {
    
    private PopisTextType2 komentarField;
    
    /// <remarks/>
    public PopisTextType2 Komentar {
        get {
            return this.komentarField;
        }
        set {
            this.komentarField = value;
        }
    }
}
}
