namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public partial class VykazFin104OSS {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazRadekCastIType[] castIField;
        
        private VykazRadekCastIIType[] castIIField;
        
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
        public VykazRadekCastIType[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazRadekCastIIType[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
}
