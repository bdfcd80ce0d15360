namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public class DobrovolnySvazekObciClenType {
        private SubjektICOType clenICField;
        private PodilProcentoType clenPodilField;

        public SubjektICOType ClenIC {
            get {
                return this.clenICField;
            }
            set {
                this.clenICField = value;
            }
        }

        public PodilProcentoType ClenPodil {
            get {
                return this.clenPodilField;
            }
            set {
                this.clenPodilField = value;
            }
        }
    }
}
