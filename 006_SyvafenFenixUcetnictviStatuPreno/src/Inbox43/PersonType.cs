namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public class PersonType {
        
        private TextType personNameField;
        
        private EmailType emailField;
        
        private PersonIdType personIdField;
        
        private UserNameType userNameField;
        
        private KodType certificateIdField;
        
        private FaxTelefonCisloType[] phoneNumberField;

        public TextType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
            }
        }

        public EmailType Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }

        public PersonIdType PersonId {
            get {
                return this.personIdField;
            }
            set {
                this.personIdField = value;
            }
        }

        public UserNameType UserName {
            get {
                return this.userNameField;
            }
            set {
                this.userNameField = value;
            }
        }

        public KodType CertificateId {
            get {
                return this.certificateIdField;
            }
            set {
                this.certificateIdField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("PhoneNumber")]
        public FaxTelefonCisloType[] PhoneNumber {
            get {
                return this.phoneNumberField;
            }
            set {
                this.phoneNumberField = value;
            }
        }
    }
}
