using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisAgendu6, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisAgendu6
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisAgendu6Binding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisAgendu6:v1")]
    public partial class IszrRppVypisAgendu6Service : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisAgendu6", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisAgendu6Response", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisAgendu6:v1")]
        public RppVypisAgendu6ResponseType IszrRppVypisAgendu6([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisAgendu6:v1")] RppVypisAgendu6Type RppVypisAgendu6)
        {
            object[] results = this.Invoke("IszrRppVypisAgendu6", new object[] { RppVypisAgendu6 });
            return ((RppVypisAgendu6ResponseType)(results[0]));
        }
    }

    public partial class IszrRppVypisAgendu6Service
    {
        private System.Threading.SendOrPostCallback IszrRppVypisAgendu6OperationCompleted;

        public event IszrRppVypisAgendu6CompletedEventHandler IszrRppVypisAgendu6Completed;

        public void IszrRppVypisAgendu6Async(RppVypisAgendu6Type RppVypisAgendu6)
        {
            if (this.IszrRppVypisAgendu6OperationCompleted == null)
            {
                this.IszrRppVypisAgendu6OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisAgendu6OperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisAgendu6", new object[] { RppVypisAgendu6 }, this.IszrRppVypisAgendu6OperationCompleted, null);
        }

        private void OnIszrRppVypisAgendu6OperationCompleted(object arg)
        {
            if (this.IszrRppVypisAgendu6Completed != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.IszrRppVypisAgendu6Completed(this, new IszrRppVypisAgendu6CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
    }

    public delegate void IszrRppVypisAgendu6CompletedEventHandler(object sender, IszrRppVypisAgendu6CompletedEventArgs e);

    public partial class IszrRppVypisAgendu6CompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrRppVypisAgendu6CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public RppVypisAgendu6ResponseType Result
        {
            get
            {
                this.RaiseExceptionIfNecessary();
                return (RppVypisAgendu6ResponseType)this.results[0];
            }
        }
    }
}
