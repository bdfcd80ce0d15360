namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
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
