#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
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
        [System.Xml.Serialization.XmlElementAttribute()]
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
        [System.Xml.Serialization.XmlElementAttribute()]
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
        [System.Xml.Serialization.XmlElementAttribute()]
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute()]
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

#pragma warning restore 1591
