namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamVykazuOdpovedType
    {

        private SeznamVykazuOdpovedTypeRadek[] radekField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public SeznamVykazuOdpovedTypeRadek[] Radek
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
