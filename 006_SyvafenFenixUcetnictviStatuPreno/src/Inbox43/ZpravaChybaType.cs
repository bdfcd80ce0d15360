namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaChybaType {
        
        private TextType1 chybaIdField;
        
        private TextType1 chybaTextField;
        
        private TextType1 chybaUrlField;

        public TextType1 ChybaId {
            get {
                return this.chybaIdField;
            }
            set {
                this.chybaIdField = value;
            }
        }

        public TextType1 ChybaText {
            get {
                return this.chybaTextField;
            }
            set {
                this.chybaTextField = value;
            }
        }

        public TextType1 ChybaUrl {
            get {
                return this.chybaUrlField;
            }
            set {
                this.chybaUrlField = value;
            }
        }
    }
}
