namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class StavKRKOdpovedType {
        
        private DatumXMLOmezenyRozsahType kontrolaDatumField;
        
        private TextType popisField;
        
        private VazbaKontrolniType[] vazbaKontrolniField;
        
        public DatumXMLOmezenyRozsahType KontrolaDatum {
            get {
                return this.kontrolaDatumField;
            }
            set {
                this.kontrolaDatumField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("VazbaKontrolni")]
        public VazbaKontrolniType[] VazbaKontrolni {
            get {
                return this.vazbaKontrolniField;
            }
            set {
                this.vazbaKontrolniField = value;
            }
        }
    }
}
