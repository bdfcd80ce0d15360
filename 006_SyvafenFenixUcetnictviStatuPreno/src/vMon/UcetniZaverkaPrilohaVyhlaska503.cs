namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class UcetniZaverkaPrilohaVyhlaska503 {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private UcetniZaverkaPrilohaVyhlaska503CastA castAField;
        
        private UcetniZaverkaPrilohaVyhlaska503CastE castEField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public UcetniZaverkaPrilohaVyhlaska503CastA CastA {
            get {
                return this.castAField;
            }
            set {
                this.castAField = value;
            }
        }
        
        public UcetniZaverkaPrilohaVyhlaska503CastE CastE {
            get {
                return this.castEField;
            }
            set {
                this.castEField = value;
            }
        }
    }
}
