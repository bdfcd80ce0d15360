// The base of the ROB answer in this service's reply and its application status, as this service's proxy has them.
namespace Syvafen.KZR.ISZR.AiseoZtotozneni
{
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
        public Syvafen.KZR.ISZR.RobAplikacniStatusTypeVysledekDetail[] VysledekDetail { get; set; }
    }
}
