namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using Syvafen.Core.Data;
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.CodeDom.Compiler;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRppVypisSeznamPusobnostiOvm3Binding", Namespace="urn:cz:isvs:iszr:services:IszrRppVypisSeznamPusobnostiOvm3:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RegistrujiciOvmType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatovaSchrankaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InformacniSystemAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MetrikaSlaEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SluzbaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PusobnostOvmAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProcesniModelAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PravoPovinnostType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajAisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OpravneniAisAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CinnostAgendyAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IsEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiEditAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppDotazyDataResponseAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public class IszrRppVypisSeznamPusobnostiOvm3Service : System.Web.Services.Protocols.SoapHttpClientProtocol, IIszrService {
        
        private System.Threading.SendOrPostCallback IszrRppVypisSeznamPusobnostiOvm3OperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(
            System.Net.WebRequest request)
        {
            System.Net.WebResponse response = base.GetWebResponse(request);
            this.LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        public IszrRppVypisSeznamPusobnostiOvm3Service() {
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

        public event IszrRppVypisSeznamPusobnostiOvm3CompletedEventHandler IszrRppVypisSeznamPusobnostiOvm3Completed;
        
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRppVypisSeznamPusobnostiOvm3", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RppVypisSeznamPusobnostiOvm3Response", Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm3:v1")]
        public RppVypisSeznamPusobnostiOvm3ResponseType IszrRppVypisSeznamPusobnostiOvm3([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm3:v1")] RppVypisSeznamPusobnostiOvm3Type RppVypisSeznamPusobnostiOvm3) {
            object[] results = this.Invoke("IszrRppVypisSeznamPusobnostiOvm3", new object[] {
                        RppVypisSeznamPusobnostiOvm3});
            return ((RppVypisSeznamPusobnostiOvm3ResponseType)(results[0]));
        }
        
        public void IszrRppVypisSeznamPusobnostiOvm3Async(RppVypisSeznamPusobnostiOvm3Type RppVypisSeznamPusobnostiOvm3) {
            this.IszrRppVypisSeznamPusobnostiOvm3Async(RppVypisSeznamPusobnostiOvm3, null);
        }
        
        public void IszrRppVypisSeznamPusobnostiOvm3Async(RppVypisSeznamPusobnostiOvm3Type RppVypisSeznamPusobnostiOvm3, object userState) {
            if ((this.IszrRppVypisSeznamPusobnostiOvm3OperationCompleted == null))
            {
                this.IszrRppVypisSeznamPusobnostiOvm3OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisSeznamPusobnostiOvm3OperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisSeznamPusobnostiOvm3", new object[] {
                        RppVypisSeznamPusobnostiOvm3}, this.IszrRppVypisSeznamPusobnostiOvm3OperationCompleted, userState);
        }
        
        private void OnIszrRppVypisSeznamPusobnostiOvm3OperationCompleted(object arg) {
            if ((this.IszrRppVypisSeznamPusobnostiOvm3Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRppVypisSeznamPusobnostiOvm3Completed(this, new IszrRppVypisSeznamPusobnostiOvm3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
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
