namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class DetailZpracovaniType {
        
        private DatumCasType timestampField;
        
        private IdentifikatorType komponentaField;
        
        private ZaznamTypType zaznamTypField;
        
        private TextType zaznamTextField;
        
        public DatumCasType Timestamp {
            get {
                return this.timestampField;
            }
            set {
                this.timestampField = value;
            }
        }
        
        public IdentifikatorType Komponenta {
            get {
                return this.komponentaField;
            }
            set {
                this.komponentaField = value;
            }
        }
        
        public ZaznamTypType ZaznamTyp {
            get {
                return this.zaznamTypField;
            }
            set {
                this.zaznamTypField = value;
            }
        }
        
        public TextType ZaznamText {
            get {
                return this.zaznamTextField;
            }
            set {
                this.zaznamTextField = value;
            }
        }
    }
}
