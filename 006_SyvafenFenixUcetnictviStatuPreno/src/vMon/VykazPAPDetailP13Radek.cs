namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    public class VykazPAPDetailP13Radek
    {
        private PolozkaPAPType polozkaCisloField;

        private ZmenaTypType2 zmenaTypField;

        private PartnerIdentifikaceType partnerAktivaPasivaField;

        private PartnerIdentifikaceType partnerTransakceField;
        
        private FinancniCastkaType sloupec07Field;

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

        public ZmenaTypType2 ZmenaTyp
        {
            get
            {
                return this.zmenaTypField;
            }
            set
            {
                this.zmenaTypField = value;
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

        public PartnerIdentifikaceType PartnerTransakce
        {
            get
            {
                return this.partnerTransakceField;
            }
            set
            {
                this.partnerTransakceField = value;
            }
        }

        public FinancniCastkaType Sloupec07
        {
            get
            {
                return this.sloupec07Field;
            }
            set
            {
                this.sloupec07Field = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(TypeName="ZmenaTypType", Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    public class ZmenaTypType2 : IdentifikatorType
    {
    }
}
