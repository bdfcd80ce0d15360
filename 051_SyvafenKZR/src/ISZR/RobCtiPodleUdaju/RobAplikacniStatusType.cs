// The ROB application status of this service's reply, as its proxy has it.
namespace Syvafen.KZR.ISZR.RobCtiPodleUdaju
{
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
