namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaGarancePoskytnute {
        
        private GaranceRadekType[] garanceJednorazoveField;
        
        private GaranceRadekType[] garanceOstatniField;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public GaranceRadekType[] GaranceJednorazove {
            get {
                return this.garanceJednorazoveField;
            }
            set {
                this.garanceJednorazoveField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public GaranceRadekType[] GaranceOstatni {
            get {
                return this.garanceOstatniField;
            }
            set {
                this.garanceOstatniField = value;
            }
        }
    }
}
