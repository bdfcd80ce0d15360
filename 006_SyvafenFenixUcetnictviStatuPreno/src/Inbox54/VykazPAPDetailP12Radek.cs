namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
    public partial class VykazPAPDetailP12Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private ZmenaTypType2 zmenaTypField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType sloupec07Field;
        
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public ZmenaTypType2 ZmenaTyp {
            get {
                return this.zmenaTypField;
            }
            set {
                this.zmenaTypField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType Sloupec07 {
            get {
                return this.sloupec07Field;
            }
            set {
                this.sloupec07Field = value;
            }
        }
    }
}
