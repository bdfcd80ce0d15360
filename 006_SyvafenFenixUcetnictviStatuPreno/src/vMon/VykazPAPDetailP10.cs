namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
    public class VykazPAPDetailP10
    {
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP10Radek[] radekField;

        public VykazKonsolidacniHlavickaType VykazHlavicka
        {
            get
            {
                return this.vykazHlavickaField;
            }
            set
            {
                this.vykazHlavickaField = value;
            }
        }
        
        [XmlElement("Radek")]
        public VykazPAPDetailP10Radek[] Radek
        {
            get
            {
                return this.radekField;
            }
            set
            {
                this.radekField = value;
            }
        }
    }
}
