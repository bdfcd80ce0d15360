namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
    public class VykazPAPDetailP12Radek
    {
        private PolozkaPAPType polozkaCisloField;

        private ZmenaTypType zmenaTypField;

        private PartnerIdentifikaceType partnerField;
        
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

        public ZmenaTypType ZmenaTyp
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

        public PartnerIdentifikaceType Partner
        {
            get
            {
                return this.partnerField;
            }
            set
            {
                this.partnerField = value;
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
    [XmlType(Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
    public class ZmenaTypType : IdentifikatorType
    {
    }
}
