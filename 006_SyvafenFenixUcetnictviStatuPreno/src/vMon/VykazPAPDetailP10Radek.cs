namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
    public class VykazPAPDetailP10Radek
    {
        private PolozkaPAPType polozkaCisloField;

        private PartnerIdentifikaceType partnerAktivaPasivaField;
        
        private VerejnaZakazkaCisloEvidencniProfilType verejnaZakazkaCisloEvidencniProfilField;

        private VerejnaZakazkaCisloEvidencniVestnikType verejnaZakazkaCisloEvidencniVestnikField;

        private VerejnaZakazkaCisloEvidencniNENType verejnaZakazkaCisloEvidencniNENField;

        private FinancniCastkaType sloupec01Field;
        
        private FinancniCastkaType sloupec02Field;
        
        private FinancniCastkaType sloupec03Field;
        
        private FinancniCastkaType sloupec04Field;

        public PolozkaPAPType PolozkaCislo
        {
            get
            {
                return this.polozkaCisloField;
            }
            set
            {
                this.polozkaCisloField = value;
            }
        }

        public PartnerIdentifikaceType PartnerAktivaPasiva
        {
            get
            {
                return this.partnerAktivaPasivaField;
            }
            set
            {
                this.partnerAktivaPasivaField = value;
            }
        }

        [XmlElement(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniProfilType VerejnaZakazkaCisloEvidencniProfil
        {
            get
            {
                return this.verejnaZakazkaCisloEvidencniProfilField;
            }
            set
            {
                this.verejnaZakazkaCisloEvidencniProfilField = value;
            }
        }

        [XmlElement(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType VerejnaZakazkaCisloEvidencniVestnik
        {
            get
            {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set
            {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }

        [XmlElement(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniNENType VerejnaZakazkaCisloEvidencniNEN
        {
            get
            {
                return this.verejnaZakazkaCisloEvidencniNENField;
            }
            set
            {
                this.verejnaZakazkaCisloEvidencniNENField = value;
            }
        }

        public FinancniCastkaType Sloupec01
        {
            get
            {
                return this.sloupec01Field;
            }
            set
            {
                this.sloupec01Field = value;
            }
        }

        public FinancniCastkaType Sloupec02
        {
            get
            {
                return this.sloupec02Field;
            }
            set
            {
                this.sloupec02Field = value;
            }
        }

        public FinancniCastkaType Sloupec03
        {
            get
            {
                return this.sloupec03Field;
            }
            set
            {
                this.sloupec03Field = value;
            }
        }

        public FinancniCastkaType Sloupec04
        {
            get
            {
                return this.sloupec04Field;
            }
            set
            {
                this.sloupec04Field = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(Namespace="urn:cz:isvs:micr:schemas:VZTypes:v1")]
    public class VerejnaZakazkaCisloEvidencniProfilType : IdentifikatorType
    {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VerejnaZakazkaCisloEvidencniNENType : IdentifikatorType
    {
    }
}
