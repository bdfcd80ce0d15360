using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisSeznamAgend, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamAgend
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisSeznamAgendBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisSeznamAgend:v1")]
    public partial class IszrRppVypisSeznamAgendService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisSeznamAgend", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisSeznamAgendResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamAgend:v1")]
        public RppVypisSeznamAgendResponseType IszrRppVypisSeznamAgend([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamAgend:v1")] RppVypisSeznamAgendType RppVypisSeznamAgend)
        {
            object[] results = this.Invoke("IszrRppVypisSeznamAgend", new object[] { RppVypisSeznamAgend });
            return ((RppVypisSeznamAgendResponseType)(results[0]));
        }
    }
}
