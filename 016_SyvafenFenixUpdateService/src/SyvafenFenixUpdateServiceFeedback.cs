namespace Syvafen.Fenix.UpdateService {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="", IsNullable=false)]
    public partial class SyvafenFenixUpdateServiceFeedback {
        
        private System.DateTime installDateField;
        
        private BatchTypeEnum batchTypeField;
        
        private ActionTypeEnum actionField;
        
        private CompletionStatusTypeEnum completionStatusField;
        
        private string originalVersionField;
        
        private string newVersionField;
        
        private string textField;
        
        /// <remarks/>
        public System.DateTime InstallDate {
            get {
                return this.installDateField;
            }
            set {
                this.installDateField = value;
            }
        }
        
        /// <remarks/>
        public BatchTypeEnum BatchType {
            get {
                return this.batchTypeField;
            }
            set {
                this.batchTypeField = value;
            }
        }
        
        /// <remarks/>
        public ActionTypeEnum Action {
            get {
                return this.actionField;
            }
            set {
                this.actionField = value;
            }
        }
        
        /// <remarks/>
        public CompletionStatusTypeEnum CompletionStatus {
            get {
                return this.completionStatusField;
            }
            set {
                this.completionStatusField = value;
            }
        }
        
        /// <remarks/>
        public string OriginalVersion {
            get {
                return this.originalVersionField;
            }
            set {
                this.originalVersionField = value;
            }
        }
        
        /// <remarks/>
        public string NewVersion {
            get {
                return this.newVersionField;
            }
            set {
                this.newVersionField = value;
            }
        }
        
        /// <remarks/>
        public string Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
}
