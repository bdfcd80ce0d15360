#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazFinSPORIS {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFinSPORISVykazRadek[] castIField;
        
        private VykazFinSPORISVykazRadek1[] castIIField;
        
        /// <remarks/>
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek1[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazFinSPORISVykazRadek {
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSkutecnostField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetNavrhField;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN2Field;
        
        /// <remarks/>
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSkutecnost {
            get {
                return this.rozpocetSkutecnostField;
            }
            set {
                this.rozpocetSkutecnostField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrh {
            get {
                return this.rozpocetNavrhField;
            }
            set {
                this.rozpocetNavrhField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrhVyhledRokN1 {
            get {
                return this.rozpocetNavrhVyhledRokN1Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrhVyhledRokN2 {
            get {
                return this.rozpocetNavrhVyhledRokN2Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN2Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazFinSPORISVykazRadek1 {
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSkutecnostField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetNavrhField;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN2Field;
        
        /// <remarks/>
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSkutecnost {
            get {
                return this.rozpocetSkutecnostField;
            }
            set {
                this.rozpocetSkutecnostField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrh {
            get {
                return this.rozpocetNavrhField;
            }
            set {
                this.rozpocetNavrhField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrhVyhledRokN1 {
            get {
                return this.rozpocetNavrhVyhledRokN1Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetNavrhVyhledRokN2 {
            get {
                return this.rozpocetNavrhVyhledRokN2Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN2Field = value;
            }
        }
    }
}

#pragma warning restore 1591
