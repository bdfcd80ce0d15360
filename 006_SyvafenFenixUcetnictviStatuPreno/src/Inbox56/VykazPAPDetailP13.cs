#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP13 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP13Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP13Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP13Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private ZmenaTypType2 zmenaTypField;
        
        private PartnerIdentifikaceType partnerAktivaPasivaField;
        
        private PartnerIdentifikaceType partnerTransakceField;
        
        private FinancniCastkaType sloupec07Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public ZmenaTypType2 ZmenaTyp {
            get {
                return this.zmenaTypField;
            }
            set {
                this.zmenaTypField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType PartnerAktivaPasiva {
            get {
                return this.partnerAktivaPasivaField;
            }
            set {
                this.partnerAktivaPasivaField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType PartnerTransakce {
            get {
                return this.partnerTransakceField;
            }
            set {
                this.partnerTransakceField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec07 {
            get {
                return this.sloupec07Field;
            }
            set {
                this.sloupec07Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ZmenaTypType", Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class ZmenaTypType2 : IdentifikatorType {
    }
}

#pragma warning restore 1591
