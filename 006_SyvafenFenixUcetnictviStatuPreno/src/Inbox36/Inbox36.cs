namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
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

        public IdentifikatorType KRKId {
            get {
                return this.kRKIdField;
            }
            set {
                this.kRKIdField = value;
            }
        }

        public TextType KontrolaPopis {
            get {
                return this.kontrolaPopisField;
            }
            set {
                this.kontrolaPopisField = value;
            }
        }

        public TextType LevaStranaPopis {
            get {
                return this.levaStranaPopisField;
            }
            set {
                this.levaStranaPopisField = value;
            }
        }

        public TextType PravaStranaPopis {
            get {
                return this.pravaStranaPopisField;
            }
            set {
                this.pravaStranaPopisField = value;
            }
        }

        public StavKRKType KontrolaStav {
            get {
                return this.kontrolaStavField;
            }
            set {
                this.kontrolaStavField = value;
            }
        }

        public SubjektICOType LevaStranaIC {
            get {
                return this.levaStranaICField;
            }
            set {
                this.levaStranaICField = value;
            }
        }

        public TextType LevaStranaNazev {
            get {
                return this.levaStranaNazevField;
            }
            set {
                this.levaStranaNazevField = value;
            }
        }

        public TextType LevaStranaOsobaKontaktni {
            get {
                return this.levaStranaOsobaKontaktniField;
            }
            set {
                this.levaStranaOsobaKontaktniField = value;
            }
        }

        public TextType LevaStranaOsobaKontaktniTelefon {
            get {
                return this.levaStranaOsobaKontaktniTelefonField;
            }
            set {
                this.levaStranaOsobaKontaktniTelefonField = value;
            }
        }

        public TextType LevaStranaOsobaKontaktniEmail {
            get {
                return this.levaStranaOsobaKontaktniEmailField;
            }
            set {
                this.levaStranaOsobaKontaktniEmailField = value;
            }
        }

        public FinancniCastkaType LevaStranaCastka {
            get {
                return this.levaStranaCastkaField;
            }
            set {
                this.levaStranaCastkaField = value;
            }
        }

        public SubjektICOType PravaStranaIC {
            get {
                return this.pravaStranaICField;
            }
            set {
                this.pravaStranaICField = value;
            }
        }

        public TextType PravaStranaNazev {
            get {
                return this.pravaStranaNazevField;
            }
            set {
                this.pravaStranaNazevField = value;
            }
        }

        public TextType PravaStranaOsobaKontaktni {
            get {
                return this.pravaStranaOsobaKontaktniField;
            }
            set {
                this.pravaStranaOsobaKontaktniField = value;
            }
        }

        public TextType PravaStranaOsobaKontaktniTelefon {
            get {
                return this.pravaStranaOsobaKontaktniTelefonField;
            }
            set {
                this.pravaStranaOsobaKontaktniTelefonField = value;
            }
        }

        public TextType PravaStranaOsobaKontaktniEmail {
            get {
                return this.pravaStranaOsobaKontaktniEmailField;
            }
            set {
                this.pravaStranaOsobaKontaktniEmailField = value;
            }
        }

        public FinancniCastkaType PravaStranaCastka {
            get {
                return this.pravaStranaCastkaField;
            }
            set {
                this.pravaStranaCastkaField = value;
            }
        }

        public FinancniCastkaType CastkaRozdil {
            get {
                return this.castkaRozdilField;
            }
            set {
                this.castkaRozdilField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="nazevType", Namespace="urn:cz:isvs:micr:schemas:CUS0017:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class nazevType5 : TextType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="DokumentObsahType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class DokumentObsahType1 : TextType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekCisloType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class RadekCisloType2 : TextType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPravniFormaNazevType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CinnostEkonomickaNACENazevType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DokladDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaPobockaNazevType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SmlouvaNazevType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaNazevType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class NazevType : TextType {
    }
}
