namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    public partial class VykazPAPDetailP13Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private ZmenaTypType1 zmenaTypField;
        
        private PartnerIdentifikaceType partnerAktivaPasivaField;
        
        private PartnerIdentifikaceType partnerTransakceField;
        
        private FinancniCastkaType sloupec07Field;
        
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public ZmenaTypType1 ZmenaTyp {
            get {
                return this.zmenaTypField;
            }
            set {
                this.zmenaTypField = value;
            }
        }
        
        public PartnerIdentifikaceType PartnerAktivaPasiva {
            get {
                return this.partnerAktivaPasivaField;
            }
            set {
                this.partnerAktivaPasivaField = value;
            }
        }
        
        public PartnerIdentifikaceType PartnerTransakce {
            get {
                return this.partnerTransakceField;
            }
            set {
                this.partnerTransakceField = value;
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
