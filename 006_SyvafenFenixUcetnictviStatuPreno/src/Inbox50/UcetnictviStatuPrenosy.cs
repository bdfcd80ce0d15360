#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System;
    using System.Xml.Schema;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="KapitolaType", Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class KapitolaType1 : PocetType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
        
        private ZnakUcelovyType znakUcelovyField;

        /// <remarks/>
        public RezervacePolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }
        
        /// <remarks/>
        public PriznakType PolozkaUzavreniPriznak {
            get {
                return this.polozkaUzavreniPriznakField;
            }
            set {
                this.polozkaUzavreniPriznakField = value;
            }
        }

        /// <remarks/>
        public RezervaceViceletaIdentifikaceZmenaType ReferenceRezervaceViceleta {
            get {
                return this.referenceRezervaceViceletaField;
            }
            set {
                this.referenceRezervaceViceletaField = value;
            }
        }

        /// <remarks/>
        public SplatnostDatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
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
        public RezervacePolozkaTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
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
        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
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
        public EdsSmvsAkceType EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }
        
        /// <remarks/>
        public EdsSmvsDokladCisloType EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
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
        public UcelType Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }

        /// <remarks/>
        public JednotkaZaznamovaType JednotkaZaznamova {
            get {
                return this.jednotkaZaznamovaField;
            }
            set {
                this.jednotkaZaznamovaField = value;
            }
        }

        /// <remarks/>
        public JednotkaUzemniType JednotkaUzemni {
            get {
                return this.jednotkaUzemniField;
            }
            set {
                this.jednotkaUzemniField = value;
            }
        }
        
        /// <remarks/>
        public ZnakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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

        /// <remarks/>
        public RezervaceCislo1Type RezervaceCislo {
            get {
                return this.rezervaceCisloField;
            }
            set {
                this.rezervaceCisloField = value;
            }
        }
        
        /// <remarks/>
        public PriznakType RezervaceUzavreniPriznak {
            get {
                return this.rezervaceUzavreniPriznakField;
            }
            set {
                this.rezervaceUzavreniPriznakField = value;
            }
        }
        
        /// <remarks/>
        public DokladPuvodniCisloType DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }
        
        /// <remarks/>
        public PoznamkaType Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        /// <remarks/>
        public PopisType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        /// <remarks/>
        public ZakazkaVerejnaCisloEvidencniType ZakazkaVerejnaCisloEvidencni {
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
        public OrganizaceInkasujiciUcetBankovniCisloType OrganizaceInkasujiciUcetBankovniCislo {
            get {
                return this.organizaceInkasujiciUcetBankovniCisloField;
            }
            set {
                this.organizaceInkasujiciUcetBankovniCisloField = value;
            }
        }

        /// <remarks/>
        public OrganizaceInkasujiciUcetBankaKodType OrganizaceInkasujiciUcetBankaKod {
            get {
                return this.organizaceInkasujiciUcetBankaKodField;
            }
            set {
                this.organizaceInkasujiciUcetBankaKodField = value;
            }
        }

        /// <remarks/>
        public SymbolVariabilniType SymbolVariabilni {
            get {
                return this.symbolVariabilniField;
            }
            set {
                this.symbolVariabilniField = value;
            }
        }
        
        /// <remarks/>
        public SymbolSpecifickyType SymbolSpecificky {
            get {
                return this.symbolSpecifickyField;
            }
            set {
                this.symbolSpecifickyField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceIdentifikaceType {
        
        private RezervaceCislo1Type rezervaceCisloField;

        /// <remarks/>
        public RezervaceCislo1Type RezervaceCislo {
            get {
                return this.rezervaceCisloField;
            }
            set {
                this.rezervaceCisloField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceOdpovedType {
        
        private RezervaceIdentifikaceType rezervaceIdentifikaceField;
        
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        /// <remarks/>
        public RezervaceIdentifikaceType RezervaceIdentifikace {
            get {
                return this.rezervaceIdentifikaceField;
            }
            set {
                this.rezervaceIdentifikaceField = value;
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RezervaceViceletaIdentifikaceType {
        
        private RezervaceCislo1Type cisloField;
        
        private RezervacePolozkaCisloType polozkaCisloField;

        /// <remarks/>
        public RezervaceCislo1Type Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }
        
        /// <remarks/>
        public RezervacePolozkaCisloType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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

        /// <remarks/>
        public RezervacePolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }
        
        /// <remarks/>
        public RezervaceViceletaIdentifikaceType ReferenceRezervaceViceleta {
            get {
                return this.referenceRezervaceViceletaField;
            }
            set {
                this.referenceRezervaceViceletaField = value;
            }
        }
        
        /// <remarks/>
        public SplatnostDatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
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
        public RezervacePolozkaText1Type Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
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
        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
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
        public EdsSmvsAkce1Type EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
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
        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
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
        public JednotkaZaznamova1Type JednotkaZaznamova {
            get {
                return this.jednotkaZaznamovaField;
            }
            set {
                this.jednotkaZaznamovaField = value;
            }
        }
        
        /// <remarks/>
        public JednotkaUzemni1Type JednotkaUzemni {
            get {
                return this.jednotkaUzemniField;
            }
            set {
                this.jednotkaUzemniField = value;
            }
        }
        
        /// <remarks/>
        public ZnakUcelovy1Type ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
}

#pragma warning restore 1591
