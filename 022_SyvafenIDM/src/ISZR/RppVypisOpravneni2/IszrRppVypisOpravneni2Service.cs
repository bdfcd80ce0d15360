namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRppVypisOpravneni2Binding", Namespace="urn:cz:isvs:iszr:services:IszrRppVypisOpravneni2:v1")]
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
    public partial class IszrRppVypisOpravneni2Service : System.Web.Services.Protocols.SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        #region IIszrService

        /// <summary>
        /// Poslední netypovaná odpověď od ISZR.
        /// </summary>
        public string LastErrResponseString { get; private set; }

        /// <summary>
        /// Chycení odpovědi, pokud žádost skončí chybou.
        /// </summary>
        /// <param name="request"></param>
        /// <returns></returns>
        protected override global::System.Net.WebResponse GetWebResponse(global::System.Net.WebRequest request) {
            var rp = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(rp);
            return rp;
        }

        #endregion

        private System.Threading.SendOrPostCallback IszrRppVypisOpravneni2OperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;

        /// <remarks/>
        public IszrRppVypisOpravneni2Service() {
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
        public event IszrRppVypisOpravneni2CompletedEventHandler IszrRppVypisOpravneni2Completed;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRppVypisOpravneni2", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RppVypisOpravneni2Response", Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni2:v1")]
        public RppVypisOpravneni2ResponseType IszrRppVypisOpravneni2([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni2:v1")] RppVypisOpravneni2Type RppVypisOpravneni2) {
            object[] results = this.Invoke("IszrRppVypisOpravneni2", new object[] {
                        RppVypisOpravneni2});
            return ((RppVypisOpravneni2ResponseType)(results[0]));
        }
        
        /// <remarks/>
        public void IszrRppVypisOpravneni2Async(RppVypisOpravneni2Type RppVypisOpravneni2) {
            this.IszrRppVypisOpravneni2Async(RppVypisOpravneni2, null);
        }
        
        /// <remarks/>
        public void IszrRppVypisOpravneni2Async(RppVypisOpravneni2Type RppVypisOpravneni2, object userState) {
            if ((this.IszrRppVypisOpravneni2OperationCompleted == null)) {
                this.IszrRppVypisOpravneni2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisOpravneni2OperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisOpravneni2", new object[] {
                        RppVypisOpravneni2}, this.IszrRppVypisOpravneni2OperationCompleted, userState);
        }
        
        private void OnIszrRppVypisOpravneni2OperationCompleted(object arg) {
            if ((this.IszrRppVypisOpravneni2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRppVypisOpravneni2Completed(this, new IszrRppVypisOpravneni2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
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
                        && (string.Compare(wsUri.Host, "localHost", global::System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
}
