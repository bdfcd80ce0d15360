using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrAsyncOdpovedZFronty, with the members its callers use.
namespace Syvafen.IDM.ISZR.AsyncOdpovedZFronty
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrAsyncOdpovedZFrontyBinding", Namespace = "urn:cz:isvs:iszr:services:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrAsyncOdpovedZFronty", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("IszrAsyncOdpovedZFrontyResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
        public IszrAsyncOdpovedZFrontyResponseType IszrAsyncOdpovedZFronty([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")] IszrAsyncOdpovedZFrontyType IszrAsyncOdpovedZFronty)
        {
            object[] results = this.Invoke("IszrAsyncOdpovedZFronty", new object[] { IszrAsyncOdpovedZFronty });
            return ((IszrAsyncOdpovedZFrontyResponseType)(results[0]));
        }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class IszrAsyncOdpovedZFrontyCompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrAsyncOdpovedZFrontyCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public string KodAsyncSluzby { get; set; }
        public IszrAsyncOdpovedZFrontyTypeZadost Zadost { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyTypeZadost
    {
        public IszrAsyncOdpovedZFrontyTypeZadostIszrAsyncOdpovedZFrontyData IszrAsyncOdpovedZFrontyData { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyTypeZadostIszrAsyncOdpovedZFrontyData
    {
        public string IszrZadostId { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
        public IszrAsyncOdpovedZFrontyResponseTypeIszrOdpoved IszrOdpoved { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyResponseTypeIszrOdpoved
    {
        public IszrAsyncOdpovedZFrontyDataResponseType IszrAsyncOdpovedZFrontyDataResponse { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncOdpovedZFronty:v1")]
    public partial class IszrAsyncOdpovedZFrontyDataResponseType
    {
        [XmlElement("Odpoved")]
        public object Item { get; set; }
    }
}
