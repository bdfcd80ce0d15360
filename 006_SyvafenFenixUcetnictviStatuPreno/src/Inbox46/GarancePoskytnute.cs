namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    public class GarancePoskytnute {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private GaranceRadekType1[] garanceJednorazoveField;
        
        private GaranceRadekType1[] garanceOstatniField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public GaranceRadekType1[] GaranceJednorazove {
            get {
                return this.garanceJednorazoveField;
            }
            set {
                this.garanceJednorazoveField = value;
            }
        }
        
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
