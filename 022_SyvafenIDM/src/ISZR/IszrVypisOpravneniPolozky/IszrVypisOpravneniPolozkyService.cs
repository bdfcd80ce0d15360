using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrVypisOpravneniPolozky, with the members its callers use.
namespace Syvafen.IDM.ISZR.IszrVypisOpravneniPolozky
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrVypisOpravneniPolozkyBinding", Namespace = "urn:cz:isvs:iszr:services:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrVypisOpravneniPolozky", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("IszrVypisOpravneniPolozkyResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrVypisOpravneniPolozky:v1")]
        public IszrVypisOpravneniPolozkyResponseType IszrVypisOpravneniPolozky([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrVypisOpravneniPolozky:v1")] IszrVypisOpravneniPolozkyType IszrVypisOpravneniPolozky)
        {
            object[] results = this.Invoke("IszrVypisOpravneniPolozky", new object[] { IszrVypisOpravneniPolozky });
            return ((IszrVypisOpravneniPolozkyResponseType)(results[0]));
        }
    }
}
