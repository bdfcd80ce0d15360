namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamZOOdpovedType {
        
        private SeznamZOOdpovedTypeRadek[] radekField;
        
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public SeznamZOOdpovedTypeRadek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }
}
