namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaOdpovednaType {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;
        
        /// <remarks/>
        public OsobaKontaktniJmenoType OsobaKontaktniJmeno {
            get {
                return this.osobaKontaktniJmenoField;
            }
            set {
                this.osobaKontaktniJmenoField = value;
            }
        }
        
        /// <remarks/>
        public EmailType OsobaKontaktniEmail {
            get {
                return this.osobaKontaktniEmailField;
            }
            set {
                this.osobaKontaktniEmailField = value;
            }
        }
        
        /// <remarks/>
        public FaxTelefonCisloType OsobaKontaktniTelefon {
            get {
                return this.osobaKontaktniTelefonField;
            }
            set {
                this.osobaKontaktniTelefonField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public partial class EmailType : IdentifikatorType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public partial class FaxTelefonCisloType : IdentifikatorType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaKontaktniType {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;
        
        /// <remarks/>
        public OsobaKontaktniJmenoType OsobaKontaktniJmeno {
            get {
                return this.osobaKontaktniJmenoField;
            }
            set {
                this.osobaKontaktniJmenoField = value;
            }
        }
        
        /// <remarks/>
        public EmailType OsobaKontaktniEmail {
            get {
                return this.osobaKontaktniEmailField;
            }
            set {
                this.osobaKontaktniEmailField = value;
            }
        }
        
        /// <remarks/>
        public FaxTelefonCisloType OsobaKontaktniTelefon {
            get {
                return this.osobaKontaktniTelefonField;
            }
            set {
                this.osobaKontaktniTelefonField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetStatniZaverecnyHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazFin212M2026HlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    public partial class VykazHlavickaType {
        
        private SubjektICOType subjektICOField;
        
        private KapitolaType1 kapitolaField;
        
        private DatumSestaveniType datumSestaveniField;
        
        private DatumVykazType datumVykazField;
        
        private FinancniCastkaRadType financniCastkaRadField;
        
        private MenaKodVycetType financniCastkaMenaField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
        public SubjektICOType SubjektICO {
            get {
                return this.subjektICOField;
            }
            set {
                this.subjektICOField = value;
            }
        }
        
        /// <remarks/>
        public KapitolaType1 Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }
        
        /// <remarks/>
        public DatumSestaveniType DatumSestaveni {
            get {
                return this.datumSestaveniField;
            }
            set {
                this.datumSestaveniField = value;
            }
        }
        
        /// <remarks/>
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaRadType FinancniCastkaRad {
            get {
                return this.financniCastkaRadField;
            }
            set {
                this.financniCastkaRadField = value;
            }
        }
        
        /// <remarks/>
        public MenaKodVycetType FinancniCastkaMena {
            get {
                return this.financniCastkaMenaField;
            }
            set {
                this.financniCastkaMenaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType {
        
        private OsobaOdpovednaType osobaVyplnujiciField;
        
        private OsobaOdpovednaType osobaKontrolujiciField;
        
        /// <remarks/>
        public OsobaOdpovednaType OsobaVyplnujici {
            get {
                return this.osobaVyplnujiciField;
            }
            set {
                this.osobaVyplnujiciField = value;
            }
        }
        
        /// <remarks/>
        public OsobaOdpovednaType OsobaKontrolujici {
            get {
                return this.osobaKontrolujiciField;
            }
            set {
                this.osobaKontrolujiciField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazFin212M2026HlavickaType))]
    public partial class VykazKonsolidacniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;
        
        /// <remarks/>
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class VykazFin212M2026HlavickaType : VykazKonsolidacniHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniRozpocetField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public OsobaKontaktniType OsobaKontaktniRozpocet {
            get {
                return this.osobaKontaktniRozpocetField;
            }
            set {
                this.osobaKontaktniRozpocetField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazUcetniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;
        
        /// <remarks/>
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }
    }
}
