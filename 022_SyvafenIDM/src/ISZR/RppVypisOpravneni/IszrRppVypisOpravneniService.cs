using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisOpravneni, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisOpravneni
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisOpravneniBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisOpravneni:v1")]
    public partial class IszrRppVypisOpravneniService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisOpravneni", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisOpravneniResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni:v1")]
        public RppVypisOpravneniResponseType IszrRppVypisOpravneni([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni:v1")] RppVypisOpravneniType RppVypisOpravneni)
        {
            object[] results = this.Invoke("IszrRppVypisOpravneni", new object[] { RppVypisOpravneni });
            return ((RppVypisOpravneniResponseType)(results[0]));
        }
    }
}
