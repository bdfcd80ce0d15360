namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class StavKRKPrehledOdpovedType {
        
        private KRKPrehledType[] kRKPrehledField;
        
        [System.Xml.Serialization.XmlElementAttribute("KRKPrehled")]
        public KRKPrehledType[] KRKPrehled {
            get {
                return this.kRKPrehledField;
            }
            set {
                this.kRKPrehledField = value;
            }
        }
    }
}
