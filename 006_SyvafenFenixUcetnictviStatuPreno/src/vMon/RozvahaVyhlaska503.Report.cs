namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public partial class RozvahaVyhlaska503 {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekAktivaPasivaType[] aktivaField;
        
        private RadekAktivaPasivaType[] pasivaField;
        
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
        public RadekAktivaPasivaType[] Aktiva {
            get {
                return this.aktivaField;
            }
            set {
                this.aktivaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekAktivaPasivaType[] Pasiva {
            get {
                return this.pasivaField;
            }
            set {
                this.pasivaField = value;
            }
        }
    }
}
