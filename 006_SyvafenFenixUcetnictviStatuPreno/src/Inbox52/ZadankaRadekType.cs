namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System.Xml.Serialization;

    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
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
}
