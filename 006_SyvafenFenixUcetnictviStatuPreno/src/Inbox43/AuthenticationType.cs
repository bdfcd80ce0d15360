namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class AuthenticationType {
        
        private TextType1 identificationField;
        
        private TextType1 passwordField;
        
        private TextType1 methodField;

        public TextType1 Identification {
            get {
                return this.identificationField;
            }
            set {
                this.identificationField = value;
            }
        }

        public TextType1 Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
            }
        }

        public TextType1 Method {
            get {
                return this.methodField;
            }
            set {
                this.methodField = value;
            }
        }
    }
}
