namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class VykazZiskuAztratVyhlaska503 {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekType1[] ucetTechnickyField;
        
        private RadekType1[] ucetNetechnickyField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType1[] UcetTechnicky {
            get {
                return this.ucetTechnickyField;
            }
            set {
                this.ucetTechnickyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType1[] UcetNetechnicky {
            get {
                return this.ucetNetechnickyField;
            }
            set {
                this.ucetNetechnickyField = value;
            }
        }
    }
}
