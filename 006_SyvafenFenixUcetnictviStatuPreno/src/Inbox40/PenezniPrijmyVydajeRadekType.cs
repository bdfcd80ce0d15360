namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    using System.Xml.Serialization;
    
    
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PenezniPrijmyVydajeRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType skutecnostField;
        
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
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
