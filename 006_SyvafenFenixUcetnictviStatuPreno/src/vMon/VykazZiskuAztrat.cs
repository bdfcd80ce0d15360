namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    public partial class VykazZiskuAztrat {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekType[] nakladyField;
        
        private RadekType[] vynosyField;
        
        private RadekType[] vysledekHospodareniField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] Naklady {
            get {
                return this.nakladyField;
            }
            set {
                this.nakladyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] Vynosy {
            get {
                return this.vynosyField;
            }
            set {
                this.vynosyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] VysledekHospodareni {
            get {
                return this.vysledekHospodareniField;
            }
            set {
                this.vysledekHospodareniField = value;
            }
        }
    }
}
