using System;
using System.Net;
using System.Xml.Serialization;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.ComponentModel;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Xml;
using System.Xml.Schema;
using Syvafen.Core.Data;

namespace Syvafen.KZR.ISZR.OrgPrihlasAifo
{
    /// <remarks />
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrOrgPrihlasAifoBinding", Namespace = "urn:cz:isvs:iszr:services:IszrOrgPrihlasAifo:v1")]
    [XmlInclude(typeof(ZadostInfoType))]
    [XmlInclude(typeof(IszrOdpovedAbstractType))]
    [XmlInclude(typeof(IszrZadostAsyncAbstractType))]
    [XmlInclude(typeof(IdentifikatorRuianType))]
    public partial class IszrOrgPrihlasAifoService : SoapHttpClientProtocol, IIszrService
    {

        private System.Threading.SendOrPostCallback IszrOrgPrihlasAifoOperationCompleted;

        private bool useDefaultCredentialsSetExplicitly;

        public string LastErrResponseString { get; private set; }
        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = IDM.ISZR.Common.GetResponseString(response);
            return response;
        }


        /// <remarks />
        public IszrOrgPrihlasAifoService()
        {
            if ((this.IsLocalFileSystemWebService(this.Url) == true))
            {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else
            {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }

        public new string Url
        {
            get
            {
                return base.Url;
            }
            set
            {
                if (((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false) 
                            && (this.IsLocalFileSystemWebService(value) == false)))
                {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }

        public new bool UseDefaultCredentials
        {
            get
            {
                return base.UseDefaultCredentials;
            }
            set
            {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }

        /// <remarks />
        public event IszrOrgPrihlasAifoCompletedEventHandler IszrOrgPrihlasAifoCompleted;

        /// <remarks />
        [SoapDocumentMethod("IszrOrgPrihlasAifo", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("OrgPrihlasAifoResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrOrgPrihlasAifo:v1")]
        public OrgPrihlasAifoResponseType IszrOrgPrihlasAifo([System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrOrgPrihlasAifo:v1")] OrgPrihlasAifoType OrgPrihlasAifo)
        {
            object[] results = this.Invoke("IszrOrgPrihlasAifo", new object[] {
                    OrgPrihlasAifo});
            return ((OrgPrihlasAifoResponseType)(results[0]));
        }

        /// <remarks />
        public void IszrOrgPrihlasAifoAsync(OrgPrihlasAifoType OrgPrihlasAifo)
        {
            this.IszrOrgPrihlasAifoAsync(OrgPrihlasAifo, null);
        }

        /// <remarks />
        public void IszrOrgPrihlasAifoAsync(OrgPrihlasAifoType OrgPrihlasAifo, object userState)
        {
            if ((this.IszrOrgPrihlasAifoOperationCompleted == null))
            {
                this.IszrOrgPrihlasAifoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrOrgPrihlasAifoOperationCompleted);
            }
            this.InvokeAsync("IszrOrgPrihlasAifo", new object[] {
                    OrgPrihlasAifo}, this.IszrOrgPrihlasAifoOperationCompleted, userState);
        }

        private void OnIszrOrgPrihlasAifoOperationCompleted(object arg)
        {
            if ((this.IszrOrgPrihlasAifoCompleted != null))
            {
                InvokeCompletedEventArgs invokeArgs = ((InvokeCompletedEventArgs)(arg));
                this.IszrOrgPrihlasAifoCompleted(this, new IszrOrgPrihlasAifoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks />
        public new void CancelAsync(object userState)
        {
            base.CancelAsync(userState);
        }

        private bool IsLocalFileSystemWebService(string url)
        {
            if (((url == null) 
                        || (url == string.Empty)))
            {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0)))
            {
                return true;
            }
            return false;
        }
    }
}
