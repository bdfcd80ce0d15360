using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrRppVypisSeznamPusobnostiOvm, with the members its callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRppVypisSeznamPusobnostiOvmBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public partial class IszrRppVypisSeznamPusobnostiOvmService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRppVypisSeznamPusobnostiOvm", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RppVypisSeznamPusobnostiOvmResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
        public RppVypisSeznamPusobnostiOvmResponseType IszrRppVypisSeznamPusobnostiOvm([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")] RppVypisSeznamPusobnostiOvmType RppVypisSeznamPusobnostiOvm)
        {
            object[] results = this.Invoke("IszrRppVypisSeznamPusobnostiOvm", new object[] { RppVypisSeznamPusobnostiOvm });
            return ((RppVypisSeznamPusobnostiOvmResponseType)(results[0]));
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public RppVypisSeznamPusobnostiOvmTypeZadost Zadost { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }
    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmTypeZadost
    {
        public RppVypisSeznamPusobnostiOvmDataType RppVypisSeznamPusobnostiOvmData { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataType
    {
        public TypVypisuSeznamuPusobnostiOvmType TypVypisu { get; set; }
        [XmlElement("KodOvm", typeof(string))]
        [XmlChoiceIdentifier("ItemsElementName")]
        public string[] Items { get; set; }
        [XmlElement("ItemsElementName")]
        [XmlIgnore()]
        public ItemsChoiceType[] ItemsElementName { get; set; }
    }
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public enum TypVypisuSeznamuPusobnostiOvmType
    {
        ZAKLADNI,
        ROZSIRENY,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm:v1")]
    public enum ItemsChoiceType
    {
        KodOvm,
    }

}
