namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
using System.Diagnostics;
using System.Web.Services;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System;
using System.Xml.Serialization;

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Web.Services.WebServiceBindingAttribute(Name="INBOX_ENVELOPEBinding", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(CenaType))]
[System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
public class INBOX_ENVELOPEService : System.Web.Services.Protocols.SoapHttpClientProtocol {
    
    private System.Threading.SendOrPostCallback InboxOperationCompleted;
    
    private bool useDefaultCredentialsSetExplicitly;
    
    public INBOX_ENVELOPEService() {
        this.Url = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Properties.Settings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox51_INBOX_ENVELOPEService;
        if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
            this.UseDefaultCredentials = true;
            this.useDefaultCredentialsSetExplicitly = false;
        }
        else {
            this.useDefaultCredentialsSetExplicitly = true;
        }
    }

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
    
    public new bool UseDefaultCredentials {
        get {
            return base.UseDefaultCredentials;
        }
        set {
            base.UseDefaultCredentials = value;
            this.useDefaultCredentialsSetExplicitly = true;
        }
    }
    
    public event InboxCompletedEventHandler InboxCompleted;
    
    [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
    public void Inbox([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")] ref EnvelopeType Envelope) {
        object[] results = this.Invoke("Inbox", new object[] {
                    Envelope});
        Envelope = ((EnvelopeType)(results[0]));
    }
    
    public void InboxAsync(EnvelopeType Envelope) {
        this.InboxAsync(Envelope, null);
    }
    
    public void InboxAsync(EnvelopeType Envelope, object userState) {
        if ((this.InboxOperationCompleted == null)) {
            this.InboxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInboxOperationCompleted);
        }
        this.InvokeAsync("Inbox", new object[] {
                    Envelope}, this.InboxOperationCompleted, userState);
    }
    
    private void OnInboxOperationCompleted(object arg) {
        if ((this.InboxCompleted != null)) {
            System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
            this.InboxCompleted(this, new InboxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
        }
    }
    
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
}
