namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class VazbaKontrolniType {
        
        private IdentifikatorType kRKIdField;
        
        private TextType kontrolaPopisField;
        
        private TextType levaStranaPopisField;
        
        private TextType pravaStranaPopisField;
        
        private StavKRKType kontrolaStavField;
        
        private SubjektICOType levaStranaICField;
        
        private TextType levaStranaNazevField;
        
        private TextType levaStranaOsobaKontaktniField;
        
        private TextType levaStranaOsobaKontaktniTelefonField;
        
        private TextType levaStranaOsobaKontaktniEmailField;
        
        private FinancniCastkaType levaStranaCastkaField;
        
        private SubjektICOType pravaStranaICField;
        
        private TextType pravaStranaNazevField;
        
        private TextType pravaStranaOsobaKontaktniField;
        
        private TextType pravaStranaOsobaKontaktniTelefonField;
        
        private TextType pravaStranaOsobaKontaktniEmailField;
        
        private FinancniCastkaType pravaStranaCastkaField;
        
        private FinancniCastkaType castkaRozdilField;

        /// <remarks/>
        public IdentifikatorType KRKId {
            get {
                return this.kRKIdField;
            }
            set {
                this.kRKIdField = value;
            }
        }

        /// <remarks/>
        public TextType KontrolaPopis {
            get {
                return this.kontrolaPopisField;
            }
            set {
                this.kontrolaPopisField = value;
            }
        }
        
        /// <remarks/>
        public TextType LevaStranaPopis {
            get {
                return this.levaStranaPopisField;
            }
            set {
                this.levaStranaPopisField = value;
            }
        }
        
        /// <remarks/>
        public TextType PravaStranaPopis {
            get {
                return this.pravaStranaPopisField;
            }
            set {
                this.pravaStranaPopisField = value;
            }
        }
        
        /// <remarks/>
        public StavKRKType KontrolaStav {
            get {
                return this.kontrolaStavField;
            }
            set {
                this.kontrolaStavField = value;
            }
        }
        
        /// <remarks/>
        public SubjektICOType LevaStranaIC {
            get {
                return this.levaStranaICField;
            }
            set {
                this.levaStranaICField = value;
            }
        }
        
        /// <remarks/>
        public TextType LevaStranaNazev {
            get {
                return this.levaStranaNazevField;
            }
            set {
                this.levaStranaNazevField = value;
            }
        }
        
        /// <remarks/>
        public TextType LevaStranaOsobaKontaktni {
            get {
                return this.levaStranaOsobaKontaktniField;
            }
            set {
                this.levaStranaOsobaKontaktniField = value;
            }
        }
        
        /// <remarks/>
        public TextType LevaStranaOsobaKontaktniTelefon {
            get {
                return this.levaStranaOsobaKontaktniTelefonField;
            }
            set {
                this.levaStranaOsobaKontaktniTelefonField = value;
            }
        }
        
        /// <remarks/>
        public TextType LevaStranaOsobaKontaktniEmail {
            get {
                return this.levaStranaOsobaKontaktniEmailField;
            }
            set {
                this.levaStranaOsobaKontaktniEmailField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType LevaStranaCastka {
            get {
                return this.levaStranaCastkaField;
            }
            set {
                this.levaStranaCastkaField = value;
            }
        }
        
        /// <remarks/>
        public SubjektICOType PravaStranaIC {
            get {
                return this.pravaStranaICField;
            }
            set {
                this.pravaStranaICField = value;
            }
        }
        
        /// <remarks/>
        public TextType PravaStranaNazev {
            get {
                return this.pravaStranaNazevField;
            }
            set {
                this.pravaStranaNazevField = value;
            }
        }
        
        /// <remarks/>
        public TextType PravaStranaOsobaKontaktni {
            get {
                return this.pravaStranaOsobaKontaktniField;
            }
            set {
                this.pravaStranaOsobaKontaktniField = value;
            }
        }
        
        /// <remarks/>
        public TextType PravaStranaOsobaKontaktniTelefon {
            get {
                return this.pravaStranaOsobaKontaktniTelefonField;
            }
            set {
                this.pravaStranaOsobaKontaktniTelefonField = value;
            }
        }
        
        /// <remarks/>
        public TextType PravaStranaOsobaKontaktniEmail {
            get {
                return this.pravaStranaOsobaKontaktniEmailField;
            }
            set {
                this.pravaStranaOsobaKontaktniEmailField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PravaStranaCastka {
            get {
                return this.pravaStranaCastkaField;
            }
            set {
                this.pravaStranaCastkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaRozdil {
            get {
                return this.castkaRozdilField;
            }
            set {
                this.castkaRozdilField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="nazevType", Namespace="urn:cz:isvs:micr:schemas:CUS0017:v1")]
    public partial class nazevType5 : TextType {
    }
}
