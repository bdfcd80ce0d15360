namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public partial class VykazFinSPO {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFinSPOVykazRadek[] castIField;
        
        private VykazFinSPOVykazRadek1[] castIIField;
        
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
        public VykazFinSPOVykazRadek[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPOVykazRadek1[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public partial class VykazFinSPOVykazRadek {
        
        private nazevType3 polozkaNazevField;
        
        private PolozkaFinType polozkaCisloField;
        
        private ucetType ucetField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType skutecnostRokMinulyField;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        /// <remarks/>
        public nazevType3 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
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
        public ucetType Ucet {
            get {
                return this.ucetField;
            }
            set {
                this.ucetField = value;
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
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public partial class VykazFinSPOVykazRadek1 {
        
        private nazevType3 polozkaNazevField;
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType skutecnostRokMinulyField;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        /// <remarks/>
        public nazevType3 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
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
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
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
