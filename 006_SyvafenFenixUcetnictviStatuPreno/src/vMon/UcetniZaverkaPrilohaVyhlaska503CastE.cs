namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class UcetniZaverkaPrilohaVyhlaska503CastE {
        
        private polozkaETypeRadek[] polozkaE1Field;
        
        private polozkaETypeRadek[] polozkaE2Field;
        
        private polozkaETypeRadek[] polozkaE3Field;
        
        private polozkaETypeRadek[] polozkaE4Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE1 {
            get {
                return this.polozkaE1Field;
            }
            set {
                this.polozkaE1Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE2 {
            get {
                return this.polozkaE2Field;
            }
            set {
                this.polozkaE2Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE3 {
            get {
                return this.polozkaE3Field;
            }
            set {
                this.polozkaE3Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE4 {
            get {
                return this.polozkaE4Field;
            }
            set {
                this.polozkaE4Field = value;
            }
        }
    }
}
