namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ProjektRadekType", Namespace="urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
    public partial class ProjektRadekType1 {
        
        private TextType projektNazevField;
        
        private ProjektDruhType1 projektDruhField;
        
        private VerejnaZakazkaCisloEvidencniVestnikType1 verejnaZakazkaCisloEvidencniVestnikField;
        
        private DatumType smlouvaDatumField;
        
        private TextType dodavatelNazevField;
        
        private SubjektICOType dodavatelICField;
        
        private RokType rokZahajeniField;
        
        private RokType rokUkonceniField;
        
        private FinancniCastkaType majetekPorizovanyOceneniSmlouvaField;
        
        private FinancniCastkaType vydajePorizeniRokMinus4Field;
        
        private FinancniCastkaType vydajePorizeniRokMinus3Field;
        
        private FinancniCastkaType vydajePorizeniRokMinus2Field;
        
        private FinancniCastkaType vydajePorizeniRokMinus1Field;
        
        private FinancniCastkaType vydajePorizeniCelkemField;
        
        private RokType platbaDostupnostPocatekField;
        
        private RokType platbaDostupnostKonecField;
        
        private FinancniCastkaType platbaDostupnostRokMinus4Field;
        
        private FinancniCastkaType platbaDostupnostPorizeniMajetkuRokMinus4Field;
        
        private FinancniCastkaType platbaDostupnostRokMinus3Field;
        
        private FinancniCastkaType platbaDostupnostPorizeniMajetkuRokMinus3Field;
        
        private FinancniCastkaType platbaDostupnostRokMinus2Field;
        
        private FinancniCastkaType platbaDostupnostPorizeniMajetkuRokMinus2Field;
        
        private FinancniCastkaType platbaDostupnostRokMinus1Field;
        
        private FinancniCastkaType platbaDostupnostPorizeniMajetkuRokMinus1Field;
        
        private FinancniCastkaType platbaDostupnostPorizeniMajetkuCelkemField;
        
        private FinancniCastkaType platbyDalsiRokMinus4Field;
        
        private FinancniCastkaType platbyDalsiRokMinus3Field;
        
        private FinancniCastkaType platbyDalsiRokMinus2Field;
        
        private FinancniCastkaType platbyDalsiRokMinus1Field;
        
        private FinancniCastkaType platbyDalsiCelkemField;
        
        /// <remarks/>
        public TextType ProjektNazev {
            get {
                return this.projektNazevField;
            }
            set {
                this.projektNazevField = value;
            }
        }
        
        /// <remarks/>
        public ProjektDruhType1 ProjektDruh {
            get {
                return this.projektDruhField;
            }
            set {
                this.projektDruhField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType1 VerejnaZakazkaCisloEvidencniVestnik {
            get {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }
        
        /// <remarks/>
        public DatumType SmlouvaDatum {
            get {
                return this.smlouvaDatumField;
            }
            set {
                this.smlouvaDatumField = value;
            }
        }
        
        /// <remarks/>
        public TextType DodavatelNazev {
            get {
                return this.dodavatelNazevField;
            }
            set {
                this.dodavatelNazevField = value;
            }
        }
        
        /// <remarks/>
        public SubjektICOType DodavatelIC {
            get {
                return this.dodavatelICField;
            }
            set {
                this.dodavatelICField = value;
            }
        }
        
        /// <remarks/>
        public RokType RokZahajeni {
            get {
                return this.rokZahajeniField;
            }
            set {
                this.rokZahajeniField = value;
            }
        }
        
        /// <remarks/>
        public RokType RokUkonceni {
            get {
                return this.rokUkonceniField;
            }
            set {
                this.rokUkonceniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType MajetekPorizovanyOceneniSmlouva {
            get {
                return this.majetekPorizovanyOceneniSmlouvaField;
            }
            set {
                this.majetekPorizovanyOceneniSmlouvaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajePorizeniRokMinus4 {
            get {
                return this.vydajePorizeniRokMinus4Field;
            }
            set {
                this.vydajePorizeniRokMinus4Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajePorizeniRokMinus3 {
            get {
                return this.vydajePorizeniRokMinus3Field;
            }
            set {
                this.vydajePorizeniRokMinus3Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajePorizeniRokMinus2 {
            get {
                return this.vydajePorizeniRokMinus2Field;
            }
            set {
                this.vydajePorizeniRokMinus2Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajePorizeniRokMinus1 {
            get {
                return this.vydajePorizeniRokMinus1Field;
            }
            set {
                this.vydajePorizeniRokMinus1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajePorizeniCelkem {
            get {
                return this.vydajePorizeniCelkemField;
            }
            set {
                this.vydajePorizeniCelkemField = value;
            }
        }
        
        /// <remarks/>
        public RokType PlatbaDostupnostPocatek {
            get {
                return this.platbaDostupnostPocatekField;
            }
            set {
                this.platbaDostupnostPocatekField = value;
            }
        }
        
        /// <remarks/>
        public RokType PlatbaDostupnostKonec {
            get {
                return this.platbaDostupnostKonecField;
            }
            set {
                this.platbaDostupnostKonecField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostRokMinus4 {
            get {
                return this.platbaDostupnostRokMinus4Field;
            }
            set {
                this.platbaDostupnostRokMinus4Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus4 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus4Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus4Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostRokMinus3 {
            get {
                return this.platbaDostupnostRokMinus3Field;
            }
            set {
                this.platbaDostupnostRokMinus3Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus3 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus3Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus3Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostRokMinus2 {
            get {
                return this.platbaDostupnostRokMinus2Field;
            }
            set {
                this.platbaDostupnostRokMinus2Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus2 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus2Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus2Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostRokMinus1 {
            get {
                return this.platbaDostupnostRokMinus1Field;
            }
            set {
                this.platbaDostupnostRokMinus1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus1 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus1Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuCelkem {
            get {
                return this.platbaDostupnostPorizeniMajetkuCelkemField;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuCelkemField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbyDalsiRokMinus4 {
            get {
                return this.platbyDalsiRokMinus4Field;
            }
            set {
                this.platbyDalsiRokMinus4Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbyDalsiRokMinus3 {
            get {
                return this.platbyDalsiRokMinus3Field;
            }
            set {
                this.platbyDalsiRokMinus3Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbyDalsiRokMinus2 {
            get {
                return this.platbyDalsiRokMinus2Field;
            }
            set {
                this.platbyDalsiRokMinus2Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbyDalsiRokMinus1 {
            get {
                return this.platbyDalsiRokMinus1Field;
            }
            set {
                this.platbyDalsiRokMinus1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlatbyDalsiCelkem {
            get {
                return this.platbyDalsiCelkemField;
            }
            set {
                this.platbyDalsiCelkemField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ProjektDruhType", Namespace="urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
    public partial class ProjektDruhType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="VerejnaZakazkaCisloEvidencniVestnikType", Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="GaranceRadekType", Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    public partial class GaranceRadekType1 {
        
        private SubjektICOType veritelICField;
        
        private TextType veritelNazevField;
        
        private SubjektICOType dluznikICField;
        
        private TextType dluznikNazevField;
        
        private DatumType garanceDatumField;
        
        private FinancniCastkaType pohledavkaHodnotaCelkemField;
        
        private FinancniCastkaType pohledavkaHodnotaJistinaField;
        
        private FinancniCastkaType pohledavkaHodnotaUrokField;
        
        private DatumType plneniDatumField;
        
        private FinancniCastkaType plneniHodnotaCelkemField;
        
        private FinancniCastkaType plneniHodnotaJistinaField;
        
        private FinancniCastkaType plneniHodnotaUrokField;
        
        private FinancniCastkaType plneniHodnotaCelkemOdPoskytnutiField;
        
        private NastrojDluhovyType1 nastrojDluhovyField;
        
        private TextType ruceniPredmentField;
        
        /// <remarks/>
        public SubjektICOType VeritelIC {
            get {
                return this.veritelICField;
            }
            set {
                this.veritelICField = value;
            }
        }
        
        /// <remarks/>
        public TextType VeritelNazev {
            get {
                return this.veritelNazevField;
            }
            set {
                this.veritelNazevField = value;
            }
        }
        
        /// <remarks/>
        public SubjektICOType DluznikIC {
            get {
                return this.dluznikICField;
            }
            set {
                this.dluznikICField = value;
            }
        }
        
        /// <remarks/>
        public TextType DluznikNazev {
            get {
                return this.dluznikNazevField;
            }
            set {
                this.dluznikNazevField = value;
            }
        }
        
        /// <remarks/>
        public DatumType GaranceDatum {
            get {
                return this.garanceDatumField;
            }
            set {
                this.garanceDatumField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PohledavkaHodnotaCelkem {
            get {
                return this.pohledavkaHodnotaCelkemField;
            }
            set {
                this.pohledavkaHodnotaCelkemField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PohledavkaHodnotaJistina {
            get {
                return this.pohledavkaHodnotaJistinaField;
            }
            set {
                this.pohledavkaHodnotaJistinaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PohledavkaHodnotaUrok {
            get {
                return this.pohledavkaHodnotaUrokField;
            }
            set {
                this.pohledavkaHodnotaUrokField = value;
            }
        }
        
        /// <remarks/>
        public DatumType PlneniDatum {
            get {
                return this.plneniDatumField;
            }
            set {
                this.plneniDatumField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlneniHodnotaCelkem {
            get {
                return this.plneniHodnotaCelkemField;
            }
            set {
                this.plneniHodnotaCelkemField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlneniHodnotaJistina {
            get {
                return this.plneniHodnotaJistinaField;
            }
            set {
                this.plneniHodnotaJistinaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlneniHodnotaUrok {
            get {
                return this.plneniHodnotaUrokField;
            }
            set {
                this.plneniHodnotaUrokField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PlneniHodnotaCelkemOdPoskytnuti {
            get {
                return this.plneniHodnotaCelkemOdPoskytnutiField;
            }
            set {
                this.plneniHodnotaCelkemOdPoskytnutiField = value;
            }
        }
        
        /// <remarks/>
        public NastrojDluhovyType1 NastrojDluhovy {
            get {
                return this.nastrojDluhovyField;
            }
            set {
                this.nastrojDluhovyField = value;
            }
        }
        
        /// <remarks/>
        public TextType RuceniPredment {
            get {
                return this.ruceniPredmentField;
            }
            set {
                this.ruceniPredmentField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="NastrojDluhovyType", Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    public partial class NastrojDluhovyType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
    public partial class PenezniPrijmyVydajeRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType skutecnostField;
        
        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Skutecnost {
            get {
                return this.skutecnostField;
            }
            set {
                this.skutecnostField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
    public partial class ZadankaRadekType {
        
        private RadekIdentifikaceType radekIdentifikaceField;
        
        private SubjektICOType partnerICField;
        
        private IdentifikatorType typKRKField;
        
        private IdentifikatorType idKRKField;
        
        private VykazKodType vykazKodField;
        
        private IdentifikatorType vykazCastField;
        
        private DatumCasType vykazDatumPrijetiField;
        
        private IdentifikatorType vykazIdentifikatorField;
        
        private IdentifikatorType polozkaCisloField;
        
        private IdentifikatorType sloupecField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private FinancniCastkaType castkaJednotkaUcetniField;
        
        private FinancniCastkaType castkaPartnerField;
        
        private TextType zadostTextField;
        
        /// <remarks/>
        public RadekIdentifikaceType RadekIdentifikace {
            get {
                return this.radekIdentifikaceField;
            }
            set {
                this.radekIdentifikaceField = value;
            }
        }
        
        /// <remarks/>
        public SubjektICOType PartnerIC {
            get {
                return this.partnerICField;
            }
            set {
                this.partnerICField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType TypKRK {
            get {
                return this.typKRKField;
            }
            set {
                this.typKRKField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType IdKRK {
            get {
                return this.idKRKField;
            }
            set {
                this.idKRKField = value;
            }
        }
        
        /// <remarks/>
        public VykazKodType VykazKod {
            get {
                return this.vykazKodField;
            }
            set {
                this.vykazKodField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType VykazCast {
            get {
                return this.vykazCastField;
            }
            set {
                this.vykazCastField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType VykazDatumPrijeti {
            get {
                return this.vykazDatumPrijetiField;
            }
            set {
                this.vykazDatumPrijetiField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType VykazIdentifikator {
            get {
                return this.vykazIdentifikatorField;
            }
            set {
                this.vykazIdentifikatorField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType Sloupec {
            get {
                return this.sloupecField;
            }
            set {
                this.sloupecField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaJednotkaUcetni {
            get {
                return this.castkaJednotkaUcetniField;
            }
            set {
                this.castkaJednotkaUcetniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaPartner {
            get {
                return this.castkaPartnerField;
            }
            set {
                this.castkaPartnerField = value;
            }
        }
        
        /// <remarks/>
        public TextType ZadostText {
            get {
                return this.zadostTextField;
            }
            set {
                this.zadostTextField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast6RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
    public partial class Cast6RadekType1 {
        
        private PolozkaPKPCast6Type polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        /// <remarks/>
        public PolozkaPKPCast6Type PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast5RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
    public partial class Cast5RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private TextType vysvetleniField;
        
        /// <remarks/>
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        /// <remarks/>
        public TextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast4RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
    public partial class Cast4RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        /// <remarks/>
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast3RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
    public partial class Cast3RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaBruttoField;
        
        private FinancniCastkaType polozkyOpravneObdobiBezneField;
        
        private FinancniCastkaType polozkyOpravneObdobiPredchazejiciField;
        
        /// <remarks/>
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaBrutto {
            get {
                return this.castkaBruttoField;
            }
            set {
                this.castkaBruttoField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PolozkyOpravneObdobiBezne {
            get {
                return this.polozkyOpravneObdobiBezneField;
            }
            set {
                this.polozkyOpravneObdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PolozkyOpravneObdobiPredchazejici {
            get {
                return this.polozkyOpravneObdobiPredchazejiciField;
            }
            set {
                this.polozkyOpravneObdobiPredchazejiciField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast2RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
    public partial class Cast2RadekType1 {
        
        private PartnerIdentifikaceType partnerField;
        
        private PodilProcentoType kapitalZakladniPodilField;
        
        private PodilProcentoType kapitalZakladniPodilPoZmeneField;
        
        private FinancniCastkaType kapitalVlastniField;
        
        private FinancniCastkaType kapitalZakladniField;
        
        private FinancniCastkaType fondyKapitaloveField;
        
        private FinancniCastkaType fondyOstatniField;
        
        private FinancniCastkaType vysledekHospodareniLetaMinulaField;
        
        private FinancniCastkaType vysledekHospodareniObdobiBezneField;
        
        private FinancniCastkaType podilCenaPorizovaciField;
        
        private FinancniCastkaType podilCenaProdejniField;
        
        private DatumXMLType ucastMajetkovaZmenaDatumField;
        
        private PodilProcentoType vlivProcentniField;
        
        private VlivKodType vlivKodField;
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodil {
            get {
                return this.kapitalZakladniPodilField;
            }
            set {
                this.kapitalZakladniPodilField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodilPoZmene {
            get {
                return this.kapitalZakladniPodilPoZmeneField;
            }
            set {
                this.kapitalZakladniPodilPoZmeneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalVlastni {
            get {
                return this.kapitalVlastniField;
            }
            set {
                this.kapitalVlastniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalZakladni {
            get {
                return this.kapitalZakladniField;
            }
            set {
                this.kapitalZakladniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyKapitalove {
            get {
                return this.fondyKapitaloveField;
            }
            set {
                this.fondyKapitaloveField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyOstatni {
            get {
                return this.fondyOstatniField;
            }
            set {
                this.fondyOstatniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniLetaMinula {
            get {
                return this.vysledekHospodareniLetaMinulaField;
            }
            set {
                this.vysledekHospodareniLetaMinulaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniObdobiBezne {
            get {
                return this.vysledekHospodareniObdobiBezneField;
            }
            set {
                this.vysledekHospodareniObdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PodilCenaPorizovaci {
            get {
                return this.podilCenaPorizovaciField;
            }
            set {
                this.podilCenaPorizovaciField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PodilCenaProdejni {
            get {
                return this.podilCenaProdejniField;
            }
            set {
                this.podilCenaProdejniField = value;
            }
        }
        
        /// <remarks/>
        public DatumXMLType UcastMajetkovaZmenaDatum {
            get {
                return this.ucastMajetkovaZmenaDatumField;
            }
            set {
                this.ucastMajetkovaZmenaDatumField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType VlivProcentni {
            get {
                return this.vlivProcentniField;
            }
            set {
                this.vlivProcentniField = value;
            }
        }
        
        /// <remarks/>
        public VlivKodType VlivKod {
            get {
                return this.vlivKodField;
            }
            set {
                this.vlivKodField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PodilProcentoType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public partial class ProcentoType : NumerickaHodnotaType {
    }
}
