// Detail lines of the ROB application status as this service's proxy has them.
namespace Syvafen.KZR.ISZR.AiseoCtiAifo2
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RobAplikacniStatusTypeVysledekDetail
    {
        public Syvafen.KZR.ISZR.VysledekSubKodRobType VysledekSubKod { get; set; }
        public string VysledekPopis { get; set; }
    }
}
