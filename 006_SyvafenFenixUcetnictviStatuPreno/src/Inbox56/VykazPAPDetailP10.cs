#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP10 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP10Radek[] radekField;
        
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
        public VykazPAPDetailP10Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP10Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerAktivaPasivaField;
        
        private VerejnaZakazkaCisloEvidencniProfilType verejnaZakazkaCisloEvidencniProfilField;
        
        private VerejnaZakazkaCisloEvidencniVestnikType verejnaZakazkaCisloEvidencniVestnikField;
        
        private VerejnaZakazkaCisloEvidencniNENType verejnaZakazkaCisloEvidencniNENField;
        
        private FinancniCastkaType sloupec01Field;
        
        private FinancniCastkaType sloupec02Field;
        
        private FinancniCastkaType sloupec03Field;
        
        private FinancniCastkaType sloupec04Field;
        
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
        public PartnerIdentifikaceType PartnerAktivaPasiva {
            get {
                return this.partnerAktivaPasivaField;
            }
            set {
                this.partnerAktivaPasivaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniProfilType VerejnaZakazkaCisloEvidencniProfil {
            get {
                return this.verejnaZakazkaCisloEvidencniProfilField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniProfilField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType VerejnaZakazkaCisloEvidencniVestnik {
            get {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniNENType VerejnaZakazkaCisloEvidencniNEN {
            get {
                return this.verejnaZakazkaCisloEvidencniNENField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniNENField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec01 {
            get {
                return this.sloupec01Field;
            }
            set {
                this.sloupec01Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec02 {
            get {
                return this.sloupec02Field;
            }
            set {
                this.sloupec02Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec03 {
            get {
                return this.sloupec03Field;
            }
            set {
                this.sloupec03Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec04 {
            get {
                return this.sloupec04Field;
            }
            set {
                this.sloupec04Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VZTypes:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VerejnaZakazkaCisloEvidencniProfilType : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VerejnaZakazkaCisloEvidencniNENType : IdentifikatorType {
    }
}

#pragma warning restore 1591
