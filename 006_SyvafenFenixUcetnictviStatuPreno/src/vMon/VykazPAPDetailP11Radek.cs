namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    public class VykazPAPDetailP11Radek
    {
        private PolozkaPAPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;

        private FinancniCastkaType sloupec05Field;
        
        private FinancniCastkaType sloupec06Field;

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

        public FinancniCastkaType Sloupec05
        {
            get
            {
                return this.sloupec05Field;
            }
            set
            {
                this.sloupec05Field = value;
            }
        }

        public FinancniCastkaType Sloupec06
        {
            get
            {
                return this.sloupec06Field;
            }
            set
            {
                this.sloupec06Field = value;
            }
        }
    }
}
