namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
    public class PenezniPrijmyVydajeRadekType {
        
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
