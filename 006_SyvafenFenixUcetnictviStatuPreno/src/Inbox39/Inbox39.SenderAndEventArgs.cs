namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SenderSubjectType {
        
        private IdentifikatorType itemField;
        
        private SubjectUnitIdType subjectUnitIdField;
        
        private TextType subjectNameField;
        
        private ModuleType moduleField;
        
        private PersonType responsiblePersonField;
        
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
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekCisloType", Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class RadekCisloType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="VerejnaZakazkaCisloEvidencniVestnikType", Namespace="urn:cz:isvs:micr:schemas:VZTypes:v1")]
    public class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class InboxCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal InboxCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public EnvelopeType Envelope {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EnvelopeType)(this.results[0]));
            }
        }
    }
}
