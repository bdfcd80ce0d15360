namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class PolozkaHodnotaTextType {
        private HodnotaType hodnotaField;
        
        private DokumentObsahType1 textField;

        /// <remarks/>
        public HodnotaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType1 Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
}
