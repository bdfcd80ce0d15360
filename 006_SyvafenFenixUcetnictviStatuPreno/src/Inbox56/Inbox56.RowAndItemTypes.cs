#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System;
    using System.ComponentModel;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class RadekType1 {
        
        private PolozkaCisloType1 polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType zakladnaField;
        
        private FinancniCastkaType mezisoucetField;
        
        private FinancniCastkaType vysledekField;
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaCisloType", Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class PolozkaCisloType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public partial class RadekAktivaPasivaType {
        
        private PolozkaCisloType polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType vyseHrubaField;
        
        private FinancniCastkaType upravaField;
        
        private FinancniCastkaType vyseCistaField;
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class ProjektRadekType {
        
        private TextType projektNazevField;
        
        private ProjektDruhType1 projektDruhField;
        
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
        
        public ProjektDruhType1 ProjektDruh {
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
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ProjektDruhType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class ProjektDruhType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class GaranceRadekType {
        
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaFRadekType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaDHodnotaType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaHodnotaTextType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaObdobiBezneMinuleRadekType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaTextType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class PozadavekType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class CastIIRadekType {
        
        private RadekCisloCastIIType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        public RadekCisloCastIIType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }
        
        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }
        
        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class CastIRadekType {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private ZnakUcelovyType0 znakUcelovyField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private UdalostMimoradnaType udalostMimoradnaField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        public ZnakUcelovyType0 ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        public UdalostMimoradnaType UdalostMimoradna {
            get {
                return this.udalostMimoradnaField;
            }
            set {
                this.udalostMimoradnaField = value;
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
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ZnakUcelovyType", Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class ZnakUcelovyType0 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class UdalostMimoradnaRadekType {
        
        private UdalostMimoradnaType2 udalostMimoradnaField;
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType vysledekField;
        
        public UdalostMimoradnaType2 UdalostMimoradna {
            get {
                return this.udalostMimoradnaField;
            }
            set {
                this.udalostMimoradnaField = value;
            }
        }
        
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class ZnakUcelovyDetailType {
        
        private PolozkaRozpoctovaSkladbaType prijmyPolozkaField;
        
        private FinancniCastkaType prijmyVysledekField;
        
        private ParagrafRozpoctovaSkladbaType vydajeParagrafField;
        
        private PolozkaRozpoctovaSkladbaType vydajePolozkaField;
        
        private FinancniCastkaType vydajeVysledekField;
        
        public PolozkaRozpoctovaSkladbaType PrijmyPolozka {
            get {
                return this.prijmyPolozkaField;
            }
            set {
                this.prijmyPolozkaField = value;
            }
        }
        
        public FinancniCastkaType PrijmyVysledek {
            get {
                return this.prijmyVysledekField;
            }
            set {
                this.prijmyVysledekField = value;
            }
        }
        
        public ParagrafRozpoctovaSkladbaType VydajeParagraf {
            get {
                return this.vydajeParagrafField;
            }
            set {
                this.vydajeParagrafField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType VydajePolozka {
            get {
                return this.vydajePolozkaField;
            }
            set {
                this.vydajePolozkaField = value;
            }
        }
        
        public FinancniCastkaType VydajeVysledek {
            get {
                return this.vydajeVysledekField;
            }
            set {
                this.vydajeVysledekField = value;
            }
        }
    }
}

#pragma warning restore 1591
