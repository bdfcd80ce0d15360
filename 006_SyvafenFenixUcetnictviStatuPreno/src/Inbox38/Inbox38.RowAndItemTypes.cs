namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public class RadekType1 {
        
        private PolozkaCisloType polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType zakladnaField;
        
        private FinancniCastkaType mezisoucetField;
        
        private FinancniCastkaType vysledekField;
        
        public PolozkaCisloType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        public FinancniCastkaType Zakladna {
            get {
                return this.zakladnaField;
            }
            set {
                this.zakladnaField = value;
            }
        }
        
        public FinancniCastkaType Mezisoucet {
            get {
                return this.mezisoucetField;
            }
            set {
                this.mezisoucetField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public class RadekAktivaPasivaType {
        
        private PolozkaCisloType1 polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType vyseHrubaField;
        
        private FinancniCastkaType upravaField;
        
        private FinancniCastkaType vyseCistaField;
        
        public PolozkaCisloType1 PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        public FinancniCastkaType VyseHruba {
            get {
                return this.vyseHrubaField;
            }
            set {
                this.vyseHrubaField = value;
            }
        }
        
        public FinancniCastkaType Uprava {
            get {
                return this.upravaField;
            }
            set {
                this.upravaField = value;
            }
        }
        
        public FinancniCastkaType VyseCista {
            get {
                return this.vyseCistaField;
            }
            set {
                this.vyseCistaField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaCisloType", Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public class PolozkaCisloType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class ProjektRadekType {
        
        private TextType projektNazevField;
        
        private ProjektDruhType projektDruhField;
        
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
        public VerejnaZakazkaCisloEvidencniVestnikType1 VerejnaZakazkaCisloEvidencniVestnik {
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class GaranceRadekType {
        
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
        
        private TextType ruceniPredmentField;
        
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
        
        public TextType RuceniPredment {
            get {
                return this.ruceniPredmentField;
            }
            set {
                this.ruceniPredmentField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaFRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaDHodnotaType {
        
        private HodnotaType hodnotaField;
        
        public HodnotaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaHodnotaTextType {
        
        private HodnotaType hodnotaField;
        
        private DokumentObsahType textField;
        
        public HodnotaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        public DokumentObsahType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaObdobiBezneMinuleRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaTextType {
        
        private DokumentObsahType textField;
        
        public DokumentObsahType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class PozadavekType {
        
        private TransactionIdType refIdPrenosuField;
        
        private DruhReportuType typVykazuField;
        
        private DatumXMLOmezenyRozsahType vykazDatumField;
        
        private TextType pozadavekTextField;
        
        public TransactionIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        public DruhReportuType TypVykazu {
            get {
                return this.typVykazuField;
            }
            set {
                this.typVykazuField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType VykazDatum {
            get {
                return this.vykazDatumField;
            }
            set {
                this.vykazDatumField = value;
            }
        }
        
        public TextType PozadavekText {
            get {
                return this.pozadavekTextField;
            }
            set {
                this.pozadavekTextField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public class RozsireniStructure {
        
        private System.Xml.XmlElement[] anyField;
        
        private string objektIDField;
        
        [System.Xml.Serialization.XmlAnyElementAttribute()]
        public System.Xml.XmlElement[] Any {
            get {
                return this.anyField;
            }
            set {
                this.anyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public class BankaUcetStructure {
        
        private IdentifikatorType itemField;
        
        private object item1Field;
        
        private RozsireniStructure rozsireniField;
        
        private string objektIDField;
        
        [System.Xml.Serialization.XmlElementAttribute("UcetCislo", typeof(UcetCisloType))]
        [System.Xml.Serialization.XmlElementAttribute("UcetIBANcislo", typeof(UcetIBANcisloType))]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("BankaKod", typeof(BankaKodType))]
        [System.Xml.Serialization.XmlElementAttribute("BankaSWIFTkod", typeof(BankaSWIFTkodType))]
        public object Item1 {
            get {
                return this.item1Field;
            }
            set {
                this.item1Field = value;
            }
        }
        
        public RozsireniStructure Rozsireni {
            get {
                return this.rozsireniField;
            }
            set {
                this.rozsireniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public class KapitalVlastniRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType stavZvyseniField;
        
        private FinancniCastkaType stavSnizeniField;
        
        private FinancniCastkaType obdobiBezneField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        public FinancniCastkaType StavZvyseni {
            get {
                return this.stavZvyseniField;
            }
            set {
                this.stavZvyseniField = value;
            }
        }
        
        public FinancniCastkaType StavSnizeni {
            get {
                return this.stavSnizeniField;
            }
            set {
                this.stavSnizeniField = value;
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public class PenezniTokyRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    public class RadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneCinnostHlavniField;
        
        private FinancniCastkaType obdobiBezneCinnostHospodarskaField;
        
        private FinancniCastkaType obdobiMinuleCinnostHlavniField;
        
        private FinancniCastkaType obdobiMinuleCinnostHospodarskaField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezneCinnostHlavni {
            get {
                return this.obdobiBezneCinnostHlavniField;
            }
            set {
                this.obdobiBezneCinnostHlavniField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezneCinnostHospodarska {
            get {
                return this.obdobiBezneCinnostHospodarskaField;
            }
            set {
                this.obdobiBezneCinnostHospodarskaField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinuleCinnostHlavni {
            get {
                return this.obdobiMinuleCinnostHlavniField;
            }
            set {
                this.obdobiMinuleCinnostHlavniField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinuleCinnostHospodarska {
            get {
                return this.obdobiMinuleCinnostHospodarskaField;
            }
            set {
                this.obdobiMinuleCinnostHospodarskaField = value;
            }
        }
    }
}
