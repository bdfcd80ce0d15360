#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP11 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP11Radek[] radekField;
        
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
        public VykazPAPDetailP11Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP11Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType sloupec05Field;
        
        private FinancniCastkaType sloupec06Field;
        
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
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec05 {
            get {
                return this.sloupec05Field;
            }
            set {
                this.sloupec05Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec06 {
            get {
                return this.sloupec06Field;
            }
            set {
                this.sloupec06Field = value;
            }
        }
    }
}

#pragma warning restore 1591
