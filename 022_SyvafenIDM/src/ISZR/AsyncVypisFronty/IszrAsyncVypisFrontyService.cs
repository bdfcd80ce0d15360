using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrAsyncVypisFronty, with the members its callers use.
namespace Syvafen.IDM.ISZR.AsyncVypisFronty
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrAsyncVypisFrontyBinding", Namespace = "urn:cz:isvs:iszr:services:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrAsyncVypisFronty", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("IszrAsyncVypisFrontyResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
        public IszrAsyncVypisFrontyResponseType IszrAsyncVypisFronty([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")] IszrAsyncVypisFrontyType IszrAsyncVypisFronty)
        {
            object[] results = this.Invoke("IszrAsyncVypisFronty", new object[] { IszrAsyncVypisFronty });
            return ((IszrAsyncVypisFrontyResponseType)(results[0]));
        }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    public partial class IszrAsyncVypisFrontyCompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrAsyncVypisFrontyCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public IszrAsyncVypisFrontyTypeZadost Zadost { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyTypeZadost
    {
        public OmezeniVypisuType IszrAsyncVypisFrontyData { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class OmezeniVypisuType
    {
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
        public IszrAsyncVypisFrontyResponseTypeIszrOdpoved IszrOdpoved { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyResponseTypeIszrOdpoved
    {
        public IszrAsyncVypisFrontyDataResponseType IszrAsyncVypisFrontyDataResponse { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class IszrAsyncVypisFrontyDataResponseType
    {
        [XmlElement("PolozkaFronty")]
        public PolozkaFrontyType[] PolozkyFronty { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class PolozkaFrontyType
    {
        public string KodAsyncSluzby { get; set; }
        public DateTime CasVytvoreni { get; set; }
        public DateTime CasExpirace { get; set; }
        public decimal IdTransakce { get; set; }
        public string IszrZadostId { get; set; }
    }
}
