using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisSeznamSluzeb, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamSluzeb
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisSeznamSluzebBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisSeznamSluzeb:v1")]
    public partial class IszrRppVypisSeznamSluzebService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisSeznamSluzeb", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisSeznamSluzebResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamSluzeb:v1")]
        public RppVypisSeznamSluzebResponseType IszrRppVypisSeznamSluzeb([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamSluzeb:v1")] RppVypisSeznamSluzebType RppVypisSeznamSluzeb)
        {
            object[] results = this.Invoke("IszrRppVypisSeznamSluzeb", new object[] { RppVypisSeznamSluzeb });
            return ((RppVypisSeznamSluzebResponseType)(results[0]));
        }
    }
}
