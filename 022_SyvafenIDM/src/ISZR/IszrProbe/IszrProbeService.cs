using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Net;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.Core.Data;

// SOAP client of the ISZR service IszrProbe (state of the register interfaces), with the members that
// ZpracovaniIszrProbe and the IDM connector use.
namespace Syvafen.IDM.ISZR.IszrProbe
{
    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrProbeBinding", Namespace = "urn:cz:isvs:iszr:services:IszrProbe:v1")]
    public partial class IszrProbeService : SoapHttpClientProtocol, IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrProbe", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("IszrProbeResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
        public IszrProbeResponseType IszrProbe([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")] IszrProbeType IszrProbe)
        {
            object[] results = this.Invoke("IszrProbe", new object[] { IszrProbe });
            return ((IszrProbeResponseType)(results[0]));
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public IszrProbeTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeTypeZadost
    {
        public IszrProbeDataType IszrProbeData { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeDataType
    {
        public string SeznamRozhrani { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
        public IszrProbeResponseTypeIszrOdpoved IszrOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeResponseTypeIszrOdpoved
    {
        public IszrProbeDataResponseType IszrProbeDataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class IszrProbeDataResponseType
    {
        [XmlElement("OdpovedRozhrani")]
        public OdpovedRozhraniType[] OdpovediRozhrani { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class OdpovedRozhraniType
    {
        public string NazevRozhrani { get; set; }
        public ProbeStatusType ProbeStatus { get; set; }
        public OdpovedRozhraniTypeOdpoved Odpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class OdpovedRozhraniTypeOdpoved
    {
        public bool StatusDat { get; set; }
        public DateTime CasVydejeOdpovedi { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class ProbeStatusType
    {
        public VysledekProbeKodType VysledekProbeKodType { get; set; }

        [XmlElement("VysledekDetail")]
        public StatusTypeVysledekDetail[] VysledekDetail { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public enum VysledekProbeKodType
    {
        OK,
        CHYBA,
        VAROVANI,
    }
}
