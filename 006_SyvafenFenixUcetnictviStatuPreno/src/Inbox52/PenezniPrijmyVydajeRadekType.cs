namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System.Xml.Serialization;

    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
    public partial class PenezniPrijmyVydajeRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType skutecnostField;
        
        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Skutecnost {
            get {
                return this.skutecnostField;
            }
            set {
                this.skutecnostField = value;
            }
        }
    }
}
