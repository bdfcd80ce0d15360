namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public class RezervaceZmenaOdpovedType {
        private PriznakType rezervaceAktualizovanaPriznakField;
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public PriznakType RezervaceAktualizovanaPriznak {
            get {
                return this.rezervaceAktualizovanaPriznakField;
            }
            set {
                this.rezervaceAktualizovanaPriznakField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }
}
