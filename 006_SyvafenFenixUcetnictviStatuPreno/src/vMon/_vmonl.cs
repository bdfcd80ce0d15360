using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class FinancniCastkaRadType : PocetType {
        public FinancniCastkaRadType() {
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceZmenaPolozkaType {
        private RezervacePolozkaCisloType cisloField;
        private PriznakType polozkaUzavreniPriznakField;
        private RezervaceViceletaIdentifikaceZmenaType referenceRezervaceViceletaField;
        private SplatnostDatumType splatnostDatumField;
        private CastkaType castkaField;
        private RezervacePolozkaTextType textField;
        private MistoFinancniType mistoFinancniField;
        private ZdrojType1 zdrojField;
        private ParagrafType paragrafField;
        private PolozkaRozpoctovaType polozkaRozpoctovaField;
        private EdsSmvsAkceType edsSmvsAkceField;
        private EdsSmvsDokladCisloType edsSmvsDokladCisloField;
        private StrukturaPrijmovaVydajovaType strukturaPrijmovaVydajovaField;
        private UcelType ucelField;
        private JednotkaZaznamovaType jednotkaZaznamovaField;
        private JednotkaUzemniType jednotkaUzemniField;
        private ZnakUcelovyType2 znakUcelovyField;

        public RezervacePolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public PriznakType PolozkaUzavreniPriznak {
            get {
                return this.polozkaUzavreniPriznakField;
            }
            set {
                this.polozkaUzavreniPriznakField = value;
            }
        }

        public RezervaceViceletaIdentifikaceZmenaType ReferenceRezervaceViceleta {
            get {
                return this.referenceRezervaceViceletaField;
            }
            set {
                this.referenceRezervaceViceletaField = value;
            }
        }

        public SplatnostDatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
            }
        }

        public CastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }

        public RezervacePolozkaTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }

        public MistoFinancniType MistoFinancni {
            get {
                return this.mistoFinancniField;
            }
            set {
                this.mistoFinancniField = value;
            }
        }

        public ZdrojType1 Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }

        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }

        public PolozkaRozpoctovaType PolozkaRozpoctova {
            get {
                return this.polozkaRozpoctovaField;
            }
            set {
                this.polozkaRozpoctovaField = value;
            }
        }

        public EdsSmvsAkceType EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }

        public EdsSmvsDokladCisloType EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
            }
        }

        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
            }
        }

        public UcelType Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }

        public JednotkaZaznamovaType JednotkaZaznamova {
            get {
                return this.jednotkaZaznamovaField;
            }
            set {
                this.jednotkaZaznamovaField = value;
            }
        }

        public JednotkaUzemniType JednotkaUzemni {
            get {
                return this.jednotkaUzemniField;
            }
            set {
                this.jednotkaUzemniField = value;
            }
        }

        public ZnakUcelovyType2 ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceZmenaType {
        private RezervaceCislo1Type rezervaceCisloField;
        private PriznakType rezervaceUzavreniPriznakField;
        private DokladPuvodniCisloType dokladPuvodniCisloField;
        private PoznamkaType poznamkaField;
        private PopisType popisField;
        private ZakazkaVerejnaCisloEvidencniType zakazkaVerejnaCisloEvidencniField;
        private PriznakType kontrolaRidiciPriznakField;
        private PriznakType rezervaceInkasniPriznakField;
        private OrganizaceInkasujiciUcetBankovniCisloType organizaceInkasujiciUcetBankovniCisloField;
        private OrganizaceInkasujiciUcetBankaKodType organizaceInkasujiciUcetBankaKodField;
        private SymbolVariabilniType symbolVariabilniField;
        private SymbolSpecifickyType symbolSpecifickyField;
        private RezervaceZmenaPolozkaType[] polozkaField;

        public RezervaceCislo1Type RezervaceCislo {
            get {
                return this.rezervaceCisloField;
            }
            set {
                this.rezervaceCisloField = value;
            }
        }

        public PriznakType RezervaceUzavreniPriznak {
            get {
                return this.rezervaceUzavreniPriznakField;
            }
            set {
                this.rezervaceUzavreniPriznakField = value;
            }
        }

        public DokladPuvodniCisloType DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }

        public PoznamkaType Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }

        public PopisType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }

        public ZakazkaVerejnaCisloEvidencniType ZakazkaVerejnaCisloEvidencni {
            get {
                return this.zakazkaVerejnaCisloEvidencniField;
            }
            set {
                this.zakazkaVerejnaCisloEvidencniField = value;
            }
        }

        public PriznakType KontrolaRidiciPriznak {
            get {
                return this.kontrolaRidiciPriznakField;
            }
            set {
                this.kontrolaRidiciPriznakField = value;
            }
        }

        public PriznakType RezervaceInkasniPriznak {
            get {
                return this.rezervaceInkasniPriznakField;
            }
            set {
                this.rezervaceInkasniPriznakField = value;
            }
        }

        public OrganizaceInkasujiciUcetBankovniCisloType OrganizaceInkasujiciUcetBankovniCislo {
            get {
                return this.organizaceInkasujiciUcetBankovniCisloField;
            }
            set {
                this.organizaceInkasujiciUcetBankovniCisloField = value;
            }
        }

        public OrganizaceInkasujiciUcetBankaKodType OrganizaceInkasujiciUcetBankaKod {
            get {
                return this.organizaceInkasujiciUcetBankaKodField;
            }
            set {
                this.organizaceInkasujiciUcetBankaKodField = value;
            }
        }

        public SymbolVariabilniType SymbolVariabilni {
            get {
                return this.symbolVariabilniField;
            }
            set {
                this.symbolVariabilniField = value;
            }
        }

        public SymbolSpecifickyType SymbolSpecificky {
            get {
                return this.symbolSpecifickyField;
            }
            set {
                this.symbolSpecifickyField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("Polozka")]
        public RezervaceZmenaPolozkaType[] Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceIdentifikaceType {
        private RezervaceCislo1Type rezervaceCisloField;

        public RezervaceCislo1Type RezervaceCislo {
            get {
                return this.rezervaceCisloField;
            }
            set {
                this.rezervaceCisloField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceOdpovedType {
        private RezervaceIdentifikaceType rezervaceIdentifikaceField;
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public RezervaceIdentifikaceType RezervaceIdentifikace {
            get {
                return this.rezervaceIdentifikaceField;
            }
            set {
                this.rezervaceIdentifikaceField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceViceletaIdentifikaceType {
        private RezervaceCislo1Type cisloField;
        private RezervacePolozkaCisloType polozkaCisloField;

        public RezervaceCislo1Type Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public RezervacePolozkaCisloType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervacePolozkaType {
        private RezervacePolozkaCisloType cisloField;
        private RezervaceViceletaIdentifikaceType referenceRezervaceViceletaField;
        private SplatnostDatumType splatnostDatumField;
        private CastkaType castkaField;
        private RezervacePolozkaText1Type textField;
        private MistoFinancniType mistoFinancniField;
        private ZdrojType1 zdrojField;
        private ParagrafType paragrafField;
        private PolozkaRozpoctovaType polozkaRozpoctovaField;
        private EdsSmvsAkce1Type edsSmvsAkceField;
        private EdsSmvsDokladCislo1Type edsSmvsDokladCisloField;
        private StrukturaPrijmovaVydajovaType strukturaPrijmovaVydajovaField;
        private Ucel1Type ucelField;
        private JednotkaZaznamova1Type jednotkaZaznamovaField;
        private JednotkaUzemni1Type jednotkaUzemniField;
        private ZnakUcelovy1Type znakUcelovyField;

        public RezervacePolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public RezervaceViceletaIdentifikaceType ReferenceRezervaceViceleta {
            get {
                return this.referenceRezervaceViceletaField;
            }
            set {
                this.referenceRezervaceViceletaField = value;
            }
        }

        public SplatnostDatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
            }
        }

        public CastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }

        public RezervacePolozkaText1Type Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }

        public MistoFinancniType MistoFinancni {
            get {
                return this.mistoFinancniField;
            }
            set {
                this.mistoFinancniField = value;
            }
        }

        public ZdrojType1 Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }

        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }

        public PolozkaRozpoctovaType PolozkaRozpoctova {
            get {
                return this.polozkaRozpoctovaField;
            }
            set {
                this.polozkaRozpoctovaField = value;
            }
        }

        public EdsSmvsAkce1Type EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }

        public EdsSmvsDokladCislo1Type EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
            }
        }

        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
            }
        }

        public Ucel1Type Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }

        public JednotkaZaznamova1Type JednotkaZaznamova {
            get {
                return this.jednotkaZaznamovaField;
            }
            set {
                this.jednotkaZaznamovaField = value;
            }
        }

        public JednotkaUzemni1Type JednotkaUzemni {
            get {
                return this.jednotkaUzemniField;
            }
            set {
                this.jednotkaUzemniField = value;
            }
        }

        public ZnakUcelovy1Type ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
    }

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

        public RezervaceTypType RezervaceTyp {
            get {
                return this.rezervaceTypField;
            }
            set {
                this.rezervaceTypField = value;
            }
        }

        public RezervaceDruhType RezervaceDruh {
            get {
                return this.rezervaceDruhField;
            }
            set {
                this.rezervaceDruhField = value;
            }
        }

        public DokladPuvodniCislo1Type DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }

        public RozpocetAktualizaceDatumType RozpocetAktualizaceDatum {
            get {
                return this.rozpocetAktualizaceDatumField;
            }
            set {
                this.rozpocetAktualizaceDatumField = value;
            }
        }

        public Poznamka1Type Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }

        public Popis1Type Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }

        public ZakazkaVerejnaCisloEvidencni1Type ZakazkaVerejnaCisloEvidencni {
            get {
                return this.zakazkaVerejnaCisloEvidencniField;
            }
            set {
                this.zakazkaVerejnaCisloEvidencniField = value;
            }
        }

        public PriznakType KontrolaRidiciPriznak {
            get {
                return this.kontrolaRidiciPriznakField;
            }
            set {
                this.kontrolaRidiciPriznakField = value;
            }
        }

        public PriznakType RezervaceInkasniPriznak {
            get {
                return this.rezervaceInkasniPriznakField;
            }
            set {
                this.rezervaceInkasniPriznakField = value;
            }
        }

        public OrganizaceInkasujiciUcetBankovniCislo1Type OrganizaceInkasujiciUcetBankovniCislo {
            get {
                return this.organizaceInkasujiciUcetBankovniCisloField;
            }
            set {
                this.organizaceInkasujiciUcetBankovniCisloField = value;
            }
        }

        public OrganizaceInkasujiciUcetBankaKod1Type OrganizaceInkasujiciUcetBankaKod {
            get {
                return this.organizaceInkasujiciUcetBankaKodField;
            }
            set {
                this.organizaceInkasujiciUcetBankaKodField = value;
            }
        }

        public SymbolVariabilni1Type SymbolVariabilni {
            get {
                return this.symbolVariabilniField;
            }
            set {
                this.symbolVariabilniField = value;
            }
        }

        public SymbolSpecificky1Type SymbolSpecificky {
            get {
                return this.symbolSpecifickyField;
            }
            set {
                this.symbolSpecifickyField = value;
            }
        }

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

        public KapitolaType Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }

        public RokType1 Rok {
            get {
                return this.rokField;
            }
            set {
                this.rokField = value;
            }
        }

        public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
            get {
                return this.rozpoctoveOpatreniCisloField;
            }
            set {
                this.rozpoctoveOpatreniCisloField = value;
            }
        }

        public DokladPuvodniCislo1Type DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }

        public DokladDatumType DokladPuvodniDatum {
            get {
                return this.dokladPuvodniDatumField;
            }
            set {
                this.dokladPuvodniDatumField = value;
            }
        }

        public DokladDatumType DokladDatum {
            get {
                return this.dokladDatumField;
            }
            set {
                this.dokladDatumField = value;
            }
        }

        public DokladStatusType DokladStatus {
            get {
                return this.dokladStatusField;
            }
            set {
                this.dokladStatusField = value;
            }
        }

        public DokladDruhType DokladDruh {
            get {
                return this.dokladDruhField;
            }
            set {
                this.dokladDruhField = value;
            }
        }

        public OperaceTypType OperaceTyp {
            get {
                return this.operaceTypField;
            }
            set {
                this.operaceTypField = value;
            }
        }

        public CisloJednaciType CisloJednaciOrganizacniSlozkaStatu {
            get {
                return this.cisloJednaciOrganizacniSlozkaStatuField;
            }
            set {
                this.cisloJednaciOrganizacniSlozkaStatuField = value;
            }
        }

        public CisloJednaciType CisloJednaciKapitola {
            get {
                return this.cisloJednaciKapitolaField;
            }
            set {
                this.cisloJednaciKapitolaField = value;
            }
        }

        public PracovnikOrganizacniSlozkaStatuType PracovnikOrganizacniSlozkaStatu {
            get {
                return this.pracovnikOrganizacniSlozkaStatuField;
            }
            set {
                this.pracovnikOrganizacniSlozkaStatuField = value;
            }
        }

        public PracovnikKapitolaType PracovnikKapitola {
            get {
                return this.pracovnikKapitolaField;
            }
            set {
                this.pracovnikKapitolaField = value;
            }
        }

        public DokladTextType DokladText {
            get {
                return this.dokladTextField;
            }
            set {
                this.dokladTextField = value;
            }
        }

        public TextDoprovodnyType TextDoprovodny {
            get {
                return this.textDoprovodnyField;
            }
            set {
                this.textDoprovodnyField = value;
            }
        }

        public AplikaceHlavickaCisloType AplikaceHlavickaCislo {
            get {
                return this.aplikaceHlavickaCisloField;
            }
            set {
                this.aplikaceHlavickaCisloField = value;
            }
        }

        public AplikaceHlavickaRokType AplikaceHlavickaRok {
            get {
                return this.aplikaceHlavickaRokField;
            }
            set {
                this.aplikaceHlavickaRokField = value;
            }
        }

        public DokladOpravnyCisloType DokladOpravnyCislo {
            get {
                return this.dokladOpravnyCisloField;
            }
            set {
                this.dokladOpravnyCisloField = value;
            }
        }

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

        public RozpoctoveOpatreniPolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public CastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }

        public PolozkaRozpoctovaType PolozkaRozpoctova {
            get {
                return this.polozkaRozpoctovaField;
            }
            set {
                this.polozkaRozpoctovaField = value;
            }
        }

        public MistoFinancniType MistoFinancni {
            get {
                return this.mistoFinancniField;
            }
            set {
                this.mistoFinancniField = value;
            }
        }

        public ZdrojType1 Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }

        public Ucel1Type Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }

        public EdsSmvsAkce1Type EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }

        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }

        public RozpocetDruhType RozpocetDruh {
            get {
                return this.rozpocetDruhField;
            }
            set {
                this.rozpocetDruhField = value;
            }
        }

        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
            }
        }

        public EdsSmvsDokladCislo1Type EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
            }
        }

        public RozpoctoveOpatreniPolozkaTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }

        public NarokDruhType NarokDruh {
            get {
                return this.narokDruhField;
            }
            set {
                this.narokDruhField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniVypisType {
        private DokladRozpoctovyType dokladRozpoctovyField;
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public DokladRozpoctovyType DokladRozpoctovy {
            get {
                return this.dokladRozpoctovyField;
            }
            set {
                this.dokladRozpoctovyField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniIdentifikaceType {
        private KapitolaType kapitolaField;
        private RokType1 rokField;
        private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;

        public KapitolaType Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }

        public RokType1 Rok {
            get {
                return this.rokField;
            }
            set {
                this.rokField = value;
            }
        }

        public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
            get {
                return this.rozpoctoveOpatreniCisloField;
            }
            set {
                this.rozpoctoveOpatreniCisloField = value;
            }
        }
    }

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

        public KapitolaType Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }

        public RokType1 Rok {
            get {
                return this.rokField;
            }
            set {
                this.rokField = value;
            }
        }

        public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
            get {
                return this.rozpoctoveOpatreniCisloField;
            }
            set {
                this.rozpoctoveOpatreniCisloField = value;
            }
        }

        public DokladDatumType DokladDatum {
            get {
                return this.dokladDatumField;
            }
            set {
                this.dokladDatumField = value;
            }
        }

        public DokladStatusType DokladStatus {
            get {
                return this.dokladStatusField;
            }
            set {
                this.dokladStatusField = value;
            }
        }

        public DokladDruhType DokladDruh {
            get {
                return this.dokladDruhField;
            }
            set {
                this.dokladDruhField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniOdpovedType {
        private DokladRozpoctovyStavType dokladRozpoctovyStavField;
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public DokladRozpoctovyStavType DokladRozpoctovyStav {
            get {
                return this.dokladRozpoctovyStavField;
            }
            set {
                this.dokladRozpoctovyStavField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }
}
