// The register's answer part of the RobCtiAifo2 reply and its application status, as this service's proxy has them.
namespace Syvafen.KZR.ISZR.RobCtiAifo2
{
    public partial class RobCtiAifo2ResponseType
    {
        public RobCtiAifo2ResponseTypeRobOdpoved RobOdpoved { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRobCtiAifo2:v1")]
    public partial class RobCtiAifo2ResponseTypeRobOdpoved
    {
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
        public RobCtiAifoDataResponseType RobCtiAifo2DataResponse { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public abstract partial class RobDotazyDataResponseType
    {
        public RobAplikacniStatusType RobAplikacniStatus { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class RobAplikacniStatusType
    {
        public VysledekKodType VysledekRobKodType { get; set; }

        [System.Xml.Serialization.XmlElementAttribute("VysledekDetail")]
        public RobAplikacniStatusTypeVysledekDetail[] VysledekDetail { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class RobAplikacniStatusTypeVysledekDetail
    {
        public Syvafen.KZR.ISZR.VysledekSubKodRobType VysledekSubKod { get; set; }
        public string VysledekPopis { get; set; }
    }
}
