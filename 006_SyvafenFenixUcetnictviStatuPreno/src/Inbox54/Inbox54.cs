namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ProjektRadekType", Namespace="urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
    public class ProjektRadekType1 {
        
        private TextType projektNazevField;
        
        private ProjektDruhType projektDruhField;
        
        private VerejnaZakazkaCisloEvidencniVestnikType verejnaZakazkaCisloEvidencniVestnikField;
        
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
        
        public TextType ProjektNazev {
            get {
                return this.projektNazevField;
            }
            set {
                this.projektNazevField = value;
            }
        }
        
        public ProjektDruhType ProjektDruh {
            get {
                return this.projektDruhField;
            }
            set {
                this.projektDruhField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType VerejnaZakazkaCisloEvidencniVestnik {
            get {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }
        
        public DatumType SmlouvaDatum {
            get {
                return this.smlouvaDatumField;
            }
            set {
                this.smlouvaDatumField = value;
            }
        }
        
        public TextType DodavatelNazev {
            get {
                return this.dodavatelNazevField;
            }
            set {
                this.dodavatelNazevField = value;
            }
        }
        
        public SubjektICOType DodavatelIC {
            get {
                return this.dodavatelICField;
            }
            set {
                this.dodavatelICField = value;
            }
        }
        
        public RokType RokZahajeni {
            get {
                return this.rokZahajeniField;
            }
            set {
                this.rokZahajeniField = value;
            }
        }
        
        public RokType RokUkonceni {
            get {
                return this.rokUkonceniField;
            }
            set {
                this.rokUkonceniField = value;
            }
        }
        
        public FinancniCastkaType MajetekPorizovanyOceneniSmlouva {
            get {
                return this.majetekPorizovanyOceneniSmlouvaField;
            }
            set {
                this.majetekPorizovanyOceneniSmlouvaField = value;
            }
        }
        
        public FinancniCastkaType VydajePorizeniRokMinus4 {
            get {
                return this.vydajePorizeniRokMinus4Field;
            }
            set {
                this.vydajePorizeniRokMinus4Field = value;
            }
        }
        
        public FinancniCastkaType VydajePorizeniRokMinus3 {
            get {
                return this.vydajePorizeniRokMinus3Field;
            }
            set {
                this.vydajePorizeniRokMinus3Field = value;
            }
        }
        
        public FinancniCastkaType VydajePorizeniRokMinus2 {
            get {
                return this.vydajePorizeniRokMinus2Field;
            }
            set {
                this.vydajePorizeniRokMinus2Field = value;
            }
        }
        
        public FinancniCastkaType VydajePorizeniRokMinus1 {
            get {
                return this.vydajePorizeniRokMinus1Field;
            }
            set {
                this.vydajePorizeniRokMinus1Field = value;
            }
        }
        
        public FinancniCastkaType VydajePorizeniCelkem {
            get {
                return this.vydajePorizeniCelkemField;
            }
            set {
                this.vydajePorizeniCelkemField = value;
            }
        }
        
        public RokType PlatbaDostupnostPocatek {
            get {
                return this.platbaDostupnostPocatekField;
            }
            set {
                this.platbaDostupnostPocatekField = value;
            }
        }
        
        public RokType PlatbaDostupnostKonec {
            get {
                return this.platbaDostupnostKonecField;
            }
            set {
                this.platbaDostupnostKonecField = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostRokMinus4 {
            get {
                return this.platbaDostupnostRokMinus4Field;
            }
            set {
                this.platbaDostupnostRokMinus4Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus4 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus4Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus4Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostRokMinus3 {
            get {
                return this.platbaDostupnostRokMinus3Field;
            }
            set {
                this.platbaDostupnostRokMinus3Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus3 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus3Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus3Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostRokMinus2 {
            get {
                return this.platbaDostupnostRokMinus2Field;
            }
            set {
                this.platbaDostupnostRokMinus2Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus2 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus2Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus2Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostRokMinus1 {
            get {
                return this.platbaDostupnostRokMinus1Field;
            }
            set {
                this.platbaDostupnostRokMinus1Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuRokMinus1 {
            get {
                return this.platbaDostupnostPorizeniMajetkuRokMinus1Field;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuRokMinus1Field = value;
            }
        }
        
        public FinancniCastkaType PlatbaDostupnostPorizeniMajetkuCelkem {
            get {
                return this.platbaDostupnostPorizeniMajetkuCelkemField;
            }
            set {
                this.platbaDostupnostPorizeniMajetkuCelkemField = value;
            }
        }
        
        public FinancniCastkaType PlatbyDalsiRokMinus4 {
            get {
                return this.platbyDalsiRokMinus4Field;
            }
            set {
                this.platbyDalsiRokMinus4Field = value;
            }
        }
        
        public FinancniCastkaType PlatbyDalsiRokMinus3 {
            get {
                return this.platbyDalsiRokMinus3Field;
            }
            set {
                this.platbyDalsiRokMinus3Field = value;
            }
        }
        
        public FinancniCastkaType PlatbyDalsiRokMinus2 {
            get {
                return this.platbyDalsiRokMinus2Field;
            }
            set {
                this.platbyDalsiRokMinus2Field = value;
            }
        }
        
        public FinancniCastkaType PlatbyDalsiRokMinus1 {
            get {
                return this.platbyDalsiRokMinus1Field;
            }
            set {
                this.platbyDalsiRokMinus1Field = value;
            }
        }
        
        public FinancniCastkaType PlatbyDalsiCelkem {
            get {
                return this.platbyDalsiCelkemField;
            }
            set {
                this.platbyDalsiCelkemField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="GaranceRadekType", Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    public class GaranceRadekType1 {
        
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
        
        private NastrojDluhovyType nastrojDluhovyField;
        
        private TextType ruceniPredmetField;
        
        public SubjektICOType VeritelIC {
            get {
                return this.veritelICField;
            }
            set {
                this.veritelICField = value;
            }
        }
        
        public TextType VeritelNazev {
            get {
                return this.veritelNazevField;
            }
            set {
                this.veritelNazevField = value;
            }
        }
        
        public SubjektICOType DluznikIC {
            get {
                return this.dluznikICField;
            }
            set {
                this.dluznikICField = value;
            }
        }
        
        public TextType DluznikNazev {
            get {
                return this.dluznikNazevField;
            }
            set {
                this.dluznikNazevField = value;
            }
        }
        
        public DatumType GaranceDatum {
            get {
                return this.garanceDatumField;
            }
            set {
                this.garanceDatumField = value;
            }
        }
        
        public FinancniCastkaType PohledavkaHodnotaCelkem {
            get {
                return this.pohledavkaHodnotaCelkemField;
            }
            set {
                this.pohledavkaHodnotaCelkemField = value;
            }
        }
        
        public FinancniCastkaType PohledavkaHodnotaJistina {
            get {
                return this.pohledavkaHodnotaJistinaField;
            }
            set {
                this.pohledavkaHodnotaJistinaField = value;
            }
        }
        
        public FinancniCastkaType PohledavkaHodnotaUrok {
            get {
                return this.pohledavkaHodnotaUrokField;
            }
            set {
                this.pohledavkaHodnotaUrokField = value;
            }
        }
        
        public DatumType PlneniDatum {
            get {
                return this.plneniDatumField;
            }
            set {
                this.plneniDatumField = value;
            }
        }
        
        public FinancniCastkaType PlneniHodnotaCelkem {
            get {
                return this.plneniHodnotaCelkemField;
            }
            set {
                this.plneniHodnotaCelkemField = value;
            }
        }
        
        public FinancniCastkaType PlneniHodnotaJistina {
            get {
                return this.plneniHodnotaJistinaField;
            }
            set {
                this.plneniHodnotaJistinaField = value;
            }
        }
        
        public FinancniCastkaType PlneniHodnotaUrok {
            get {
                return this.plneniHodnotaUrokField;
            }
            set {
                this.plneniHodnotaUrokField = value;
            }
        }
        
        public FinancniCastkaType PlneniHodnotaCelkemOdPoskytnuti {
            get {
                return this.plneniHodnotaCelkemOdPoskytnutiField;
            }
            set {
                this.plneniHodnotaCelkemOdPoskytnutiField = value;
            }
        }
        
        public NastrojDluhovyType NastrojDluhovy {
            get {
                return this.nastrojDluhovyField;
            }
            set {
                this.nastrojDluhovyField = value;
            }
        }
        
        public TextType RuceniPredmet {
            get {
                return this.ruceniPredmetField;
            }
            set {
                this.ruceniPredmetField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
    public class PenezniPrijmyVydajeRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType skutecnostField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType Skutecnost {
            get {
                return this.skutecnostField;
            }
            set {
                this.skutecnostField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
    public class ZadankaRadekType {
        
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
        
        public RadekIdentifikaceType RadekIdentifikace {
            get {
                return this.radekIdentifikaceField;
            }
            set {
                this.radekIdentifikaceField = value;
            }
        }
        
        public SubjektICOType PartnerIC {
            get {
                return this.partnerICField;
            }
            set {
                this.partnerICField = value;
            }
        }
        
        public IdentifikatorType TypKRK {
            get {
                return this.typKRKField;
            }
            set {
                this.typKRKField = value;
            }
        }
        
        public IdentifikatorType IdKRK {
            get {
                return this.idKRKField;
            }
            set {
                this.idKRKField = value;
            }
        }
        
        public VykazKodType VykazKod {
            get {
                return this.vykazKodField;
            }
            set {
                this.vykazKodField = value;
            }
        }
        
        public IdentifikatorType VykazCast {
            get {
                return this.vykazCastField;
            }
            set {
                this.vykazCastField = value;
            }
        }
        
        public DatumCasType VykazDatumPrijeti {
            get {
                return this.vykazDatumPrijetiField;
            }
            set {
                this.vykazDatumPrijetiField = value;
            }
        }
        
        public IdentifikatorType VykazIdentifikator {
            get {
                return this.vykazIdentifikatorField;
            }
            set {
                this.vykazIdentifikatorField = value;
            }
        }
        
        public IdentifikatorType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public IdentifikatorType Sloupec {
            get {
                return this.sloupecField;
            }
            set {
                this.sloupecField = value;
            }
        }
        
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        public FinancniCastkaType CastkaJednotkaUcetni {
            get {
                return this.castkaJednotkaUcetniField;
            }
            set {
                this.castkaJednotkaUcetniField = value;
            }
        }
        
        public FinancniCastkaType CastkaPartner {
            get {
                return this.castkaPartnerField;
            }
            set {
                this.castkaPartnerField = value;
            }
        }
        
        public TextType ZadostText {
            get {
                return this.zadostTextField;
            }
            set {
                this.zadostTextField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast6RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
    public class Cast6RadekType1 {
        
        private PolozkaPKPCast6Type polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        public PolozkaPKPCast6Type PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast5RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
    public class Cast5RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private TextType vysvetleniField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        public TextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast4RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
    public class Cast4RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast3RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
    public class Cast3RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaBruttoField;
        
        private FinancniCastkaType polozkyOpravneObdobiBezneField;
        
        private FinancniCastkaType polozkyOpravneObdobiPredchazejiciField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType CastkaBrutto {
            get {
                return this.castkaBruttoField;
            }
            set {
                this.castkaBruttoField = value;
            }
        }
        
        public FinancniCastkaType PolozkyOpravneObdobiBezne {
            get {
                return this.polozkyOpravneObdobiBezneField;
            }
            set {
                this.polozkyOpravneObdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType PolozkyOpravneObdobiPredchazejici {
            get {
                return this.polozkyOpravneObdobiPredchazejiciField;
            }
            set {
                this.polozkyOpravneObdobiPredchazejiciField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast2RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
    public class Cast2RadekType1 {
        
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
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public PodilProcentoType KapitalZakladniPodil {
            get {
                return this.kapitalZakladniPodilField;
            }
            set {
                this.kapitalZakladniPodilField = value;
            }
        }
        
        public PodilProcentoType KapitalZakladniPodilPoZmene {
            get {
                return this.kapitalZakladniPodilPoZmeneField;
            }
            set {
                this.kapitalZakladniPodilPoZmeneField = value;
            }
        }
        
        public FinancniCastkaType KapitalVlastni {
            get {
                return this.kapitalVlastniField;
            }
            set {
                this.kapitalVlastniField = value;
            }
        }
        
        public FinancniCastkaType KapitalZakladni {
            get {
                return this.kapitalZakladniField;
            }
            set {
                this.kapitalZakladniField = value;
            }
        }
        
        public FinancniCastkaType FondyKapitalove {
            get {
                return this.fondyKapitaloveField;
            }
            set {
                this.fondyKapitaloveField = value;
            }
        }
        
        public FinancniCastkaType FondyOstatni {
            get {
                return this.fondyOstatniField;
            }
            set {
                this.fondyOstatniField = value;
            }
        }
        
        public FinancniCastkaType VysledekHospodareniLetaMinula {
            get {
                return this.vysledekHospodareniLetaMinulaField;
            }
            set {
                this.vysledekHospodareniLetaMinulaField = value;
            }
        }
        
        public FinancniCastkaType VysledekHospodareniObdobiBezne {
            get {
                return this.vysledekHospodareniObdobiBezneField;
            }
            set {
                this.vysledekHospodareniObdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType PodilCenaPorizovaci {
            get {
                return this.podilCenaPorizovaciField;
            }
            set {
                this.podilCenaPorizovaciField = value;
            }
        }
        
        public FinancniCastkaType PodilCenaProdejni {
            get {
                return this.podilCenaProdejniField;
            }
            set {
                this.podilCenaProdejniField = value;
            }
        }
        
        public DatumXMLType UcastMajetkovaZmenaDatum {
            get {
                return this.ucastMajetkovaZmenaDatumField;
            }
            set {
                this.ucastMajetkovaZmenaDatumField = value;
            }
        }
        
        public PodilProcentoType VlivProcentni {
            get {
                return this.vlivProcentniField;
            }
            set {
                this.vlivProcentniField = value;
            }
        }
        
        public VlivKodType VlivKod {
            get {
                return this.vlivKodField;
            }
            set {
                this.vlivKodField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PodilProcentoType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class ProcentoType : NumerickaHodnotaType {
    }
}
