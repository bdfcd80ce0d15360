using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisAgendu, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisAgendu
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisAgenduBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisAgendu:v1")]
    public partial class IszrRppVypisAgenduService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisAgendu", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisAgenduResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisAgendu:v1")]
        public RppVypisAgenduResponseType IszrRppVypisAgendu([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisAgendu:v1")] RppVypisAgenduType RppVypisAgendu)
        {
            object[] results = this.Invoke("IszrRppVypisAgendu", new object[] { RppVypisAgendu });
            return ((RppVypisAgenduResponseType)(results[0]));
        }
    }

    public partial class IszrRppVypisAgenduService
    {
        private System.Threading.SendOrPostCallback IszrRppVypisAgenduOperationCompleted;

        public event IszrRppVypisAgenduCompletedEventHandler IszrRppVypisAgenduCompleted;

        public void IszrRppVypisAgenduAsync(RppVypisAgenduType RppVypisAgendu)
        {
            if (this.IszrRppVypisAgenduOperationCompleted == null)
            {
                this.IszrRppVypisAgenduOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisAgenduOperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisAgendu", new object[] { RppVypisAgendu }, this.IszrRppVypisAgenduOperationCompleted, null);
        }

        private void OnIszrRppVypisAgenduOperationCompleted(object arg)
        {
            if (this.IszrRppVypisAgenduCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.IszrRppVypisAgenduCompleted(this, new IszrRppVypisAgenduCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }

    public delegate void IszrRppVypisAgenduCompletedEventHandler(object sender, IszrRppVypisAgenduCompletedEventArgs e);

    public partial class IszrRppVypisAgenduCompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrRppVypisAgenduCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public RppVypisAgenduResponseType Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return (RppVypisAgenduResponseType)this.results[0];
            }
        }
    }
}
