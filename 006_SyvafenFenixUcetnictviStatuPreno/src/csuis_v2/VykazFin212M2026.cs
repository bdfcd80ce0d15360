namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class VykazFin212M2026 {
        
        private VykazFin212M2026HlavickaType vykazHlavickaField;
        
        private CastIRadekType[] castIField;
        
        private CastIIRadekType[] castIIField;
        
        /// <remarks/>
        public VykazFin212M2026HlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public CastIRadekType[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public CastIIRadekType[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
}
