namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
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
        
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniProfilType VerejnaZakazkaCisloEvidencniProfil {
            get {
                return this.verejnaZakazkaCisloEvidencniProfilField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniProfilField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType VerejnaZakazkaCisloEvidencniVestnik {
            get {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniNENType VerejnaZakazkaCisloEvidencniNEN {
            get {
                return this.verejnaZakazkaCisloEvidencniNENField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniNENField = value;
            }
        }
        
        public FinancniCastkaType Sloupec01 {
            get {
                return this.sloupec01Field;
            }
            set {
                this.sloupec01Field = value;
            }
        }
        
        public FinancniCastkaType Sloupec02 {
            get {
                return this.sloupec02Field;
            }
            set {
                this.sloupec02Field = value;
            }
        }
        
        public FinancniCastkaType Sloupec03 {
            get {
                return this.sloupec03Field;
            }
            set {
                this.sloupec03Field = value;
            }
        }
        
        public FinancniCastkaType Sloupec04 {
            get {
                return this.sloupec04Field;
            }
            set {
                this.sloupec04Field = value;
            }
        }
    }
}
