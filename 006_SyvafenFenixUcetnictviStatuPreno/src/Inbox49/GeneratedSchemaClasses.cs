namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System.Xml.Serialization;
    using System.Web.Services;
    using System.ComponentModel;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace= "urn:cz:mfcr:iissp:schemas:Common:v1")]
    public partial class PersonType {
        
        private TextType personNameField;
        
        private EmailType emailField;
        
        private PersonIdType personIdField;
        
        private UserNameType userNameField;
        
        private KodType certificateIdField;
        
        private FaxTelefonCisloType[] phoneNumberField;
        
        /// <remarks/>
        public TextType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
            }
        }
        
        /// <remarks/>
        public EmailType Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }
        
        /// <remarks/>
        public PersonIdType PersonId {
            get {
                return this.personIdField;
            }
            set {
                this.personIdField = value;
            }
        }
        
        /// <remarks/>
        public UserNameType UserName {
            get {
                return this.userNameField;
            }
            set {
                this.userNameField = value;
            }
        }
        
        /// <remarks/>
        public KodType CertificateId {
            get {
                return this.certificateIdField;
            }
            set {
                this.certificateIdField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace= "urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SenderSubjectType {
        
        private IdentifikatorType itemField;
        
        private SubjectUnitIdType subjectUnitIdField;
        
        private TextType subjectNameField;
        
        private ModuleType moduleField;
        
        private PersonType responsiblePersonField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("IC", typeof(SubjektICOType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SubjectId", typeof(SubjectIdType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonType ResponsiblePerson {
            get {
                return this.responsiblePersonField;
            }
            set {
                this.responsiblePersonField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekCisloType", Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public partial class RadekCisloType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class InboxCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal InboxCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public EnvelopeType Envelope {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EnvelopeType)(this.results[0]));
            }
        }
    }
}
