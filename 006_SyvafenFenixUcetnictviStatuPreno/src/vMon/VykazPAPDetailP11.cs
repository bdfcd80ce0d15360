namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    public class VykazPAPDetailP11
    {
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP11Radek[] radekField;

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
        public VykazPAPDetailP11Radek[] Radek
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
