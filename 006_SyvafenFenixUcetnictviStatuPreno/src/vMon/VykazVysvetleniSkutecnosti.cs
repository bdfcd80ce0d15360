namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public partial class VykazVysvetleniSkutecnosti {
        
        private VykazUcetStatniZaverecnyHlavickaType vykazHlavickaField;
        
        private RadekType3[] castIField;
        
        private RadekType3[] castIIField;
        
        private CastIIIType castIIIField;
        
        public VykazUcetStatniZaverecnyHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType3[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType3[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
        
        public CastIIIType CastIII {
            get {
                return this.castIIIField;
            }
            set {
                this.castIIIField = value;
            }
        }
    }
}
