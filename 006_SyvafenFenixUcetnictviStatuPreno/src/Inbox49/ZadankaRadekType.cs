namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
}
