#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class GarancePoskytnute {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private GaranceRadekType1[] garanceJednorazoveField;
        
        private GaranceRadekType1[] garanceOstatniField;
        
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
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public GaranceRadekType1[] GaranceJednorazove {
            get {
                return this.garanceJednorazoveField;
            }
            set {
                this.garanceJednorazoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public GaranceRadekType1[] GaranceOstatni {
            get {
                return this.garanceOstatniField;
            }
            set {
                this.garanceOstatniField = value;
            }
        }
    }
}

#pragma warning restore 1591
