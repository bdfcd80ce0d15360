namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZ {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private SchvalovaniUZVykaz vykazField;
        
        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykaz Vykaz {
            get {
                return this.vykazField;
            }
            set {
                this.vykazField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykaz {
        
        private ZaverkaUcetniMimoradnaType zaverkaUcetniMimoradnaField;
        
        private DatumType rozhodnutiDatumField;
        
        private SchvalovaniUZVykazSchvalovatel schvalovatelField;
        
        private RozhodnutiType rozhodnutiField;
        
        private PrilohaSouborType neschvaleniZapisField;
        
        private SchvalovaniUZVykazZaznamyUcetni zaznamyUcetniField;
        
        private SchvalovaniUZVykazJednotkaUcetniVyjadreni jednotkaUcetniVyjadreniField;
        
        /// <remarks/>
        public ZaverkaUcetniMimoradnaType ZaverkaUcetniMimoradna {
            get {
                return this.zaverkaUcetniMimoradnaField;
            }
            set {
                this.zaverkaUcetniMimoradnaField = value;
            }
        }
        
        /// <remarks/>
        public DatumType RozhodnutiDatum {
            get {
                return this.rozhodnutiDatumField;
            }
            set {
                this.rozhodnutiDatumField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazSchvalovatel Schvalovatel {
            get {
                return this.schvalovatelField;
            }
            set {
                this.schvalovatelField = value;
            }
        }
        
        /// <remarks/>
        public RozhodnutiType Rozhodnuti {
            get {
                return this.rozhodnutiField;
            }
            set {
                this.rozhodnutiField = value;
            }
        }
        
        /// <remarks/>
        public PrilohaSouborType NeschvaleniZapis {
            get {
                return this.neschvaleniZapisField;
            }
            set {
                this.neschvaleniZapisField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazZaznamyUcetni ZaznamyUcetni {
            get {
                return this.zaznamyUcetniField;
            }
            set {
                this.zaznamyUcetniField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazJednotkaUcetniVyjadreni JednotkaUcetniVyjadreni {
            get {
                return this.jednotkaUcetniVyjadreniField;
            }
            set {
                this.jednotkaUcetniVyjadreniField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazSchvalovatel {
        
        private SchvalovatelOrganType schvalovatelOrganField;
        
        private SchvalovatelJmenoType[] jmenoField;
        
        /// <remarks/>
        public SchvalovatelOrganType SchvalovatelOrgan {
            get {
                return this.schvalovatelOrganField;
            }
            set {
                this.schvalovatelOrganField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Jmeno")]
        public SchvalovatelJmenoType[] Jmeno {
            get {
                return this.jmenoField;
            }
            set {
                this.jmenoField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazZaznamyUcetni {
        
        private TextType identifikaceField;
        
        private PrilohaSouborType[] zaznamUcetniField;
        
        /// <remarks/>
        public TextType Identifikace {
            get {
                return this.identifikaceField;
            }
            set {
                this.identifikaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ZaznamUcetni")]
        public PrilohaSouborType[] ZaznamUcetni {
            get {
                return this.zaznamUcetniField;
            }
            set {
                this.zaznamUcetniField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazJednotkaUcetniVyjadreni {
        
        private TextType popisField;
        
        private PrilohaSouborType dokumentField;
        
        /// <remarks/>
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        /// <remarks/>
        public PrilohaSouborType Dokument {
            get {
                return this.dokumentField;
            }
            set {
                this.dokumentField = value;
            }
        }
    }
}
