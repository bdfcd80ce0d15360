using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="VMONITOR_ENVELOPEBinding", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    public class VMONITOR_ENVELOPEService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback VMonitorOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public VMONITOR_ENVELOPEService() {
            this.Url = global::Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Properties.Settings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_vMon_VMONITOR_ENVELOPEService;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event VMonitorCompletedEventHandler VMonitorCompleted;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        public void VMonitor([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")] ref EnvelopeType Envelope) {
            object[] results = this.Invoke("VMonitor", new object[] {
                        Envelope});
            Envelope = ((EnvelopeType)(results[0]));
        }
        
        /// <remarks/>
        public void VMonitorAsync(EnvelopeType Envelope) {
            this.VMonitorAsync(Envelope, null);
        }
        
        /// <remarks/>
        public void VMonitorAsync(EnvelopeType Envelope, object userState) {
            if ((this.VMonitorOperationCompleted == null)) {
                this.VMonitorOperationCompleted = new System.Threading.SendOrPostCallback(this.OnVMonitorOperationCompleted);
            }
            this.InvokeAsync("VMonitor", new object[] {
                        Envelope}, this.VMonitorOperationCompleted, userState);
        }
        
        private void OnVMonitorOperationCompleted(object arg) {
            if ((this.VMonitorCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.VMonitorCompleted(this, new VMonitorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class EnvelopeType {
        
        private EnvelopeHeaderType envelopeHeaderField;
        
        private EnvelopeBodyType envelopeBodyField;
        
        private EnvelopeFooterType envelopeFooterField;
        
        /// <remarks/>
        public EnvelopeHeaderType EnvelopeHeader {
            get {
                return this.envelopeHeaderField;
            }
            set {
                this.envelopeHeaderField = value;
            }
        }
        
        /// <remarks/>
        public EnvelopeBodyType EnvelopeBody {
            get {
                return this.envelopeBodyField;
            }
            set {
                this.envelopeBodyField = value;
            }
        }
        
        /// <remarks/>
        public EnvelopeFooterType EnvelopeFooter {
            get {
                return this.envelopeFooterField;
            }
            set {
                this.envelopeFooterField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class EnvelopeHeaderType {
        
        private MessageIdType1 transactionIdField;
        
        private MessageIdType1 referenceTransactionIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private SenderSubjectType senderField;
        
        private RecipientSubjectType recipientField;
        
        private AuthenticationType authenticationField;
        
        private SequenceType sequenceField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 TransactionId {
            get {
                return this.transactionIdField;
            }
            set {
                this.transactionIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 ReferenceTransactionId {
            get {
                return this.referenceTransactionIdField;
            }
            set {
                this.referenceTransactionIdField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        /// <remarks/>
        public SenderSubjectType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        /// <remarks/>
        public RecipientSubjectType Recipient {
            get {
                return this.recipientField;
            }
            set {
                this.recipientField = value;
            }
        }
        
        /// <remarks/>
        public AuthenticationType Authentication {
            get {
                return this.authenticationField;
            }
            set {
                this.authenticationField = value;
            }
        }
        
        /// <remarks/>
        public SequenceType Sequence {
            get {
                return this.sequenceField;
            }
            set {
                this.sequenceField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MessageIdType", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public class MessageIdType1 : IdentifikatorType {
    }
}
