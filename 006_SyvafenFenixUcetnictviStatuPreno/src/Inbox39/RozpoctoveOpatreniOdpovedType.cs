using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public class RozpoctoveOpatreniOdpovedType {
        
        private DokladRozpoctovyStavType dokladRozpoctovyStavField;
        
        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public DokladRozpoctovyStavType DokladRozpoctovyStav {
            get {
                return this.dokladRozpoctovyStavField;
            }
            set {
                this.dokladRozpoctovyStavField = value;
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
