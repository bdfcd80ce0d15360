// Delivery-address schema types of this ISZR service as its replies carry them (each service's proxy has its own).
namespace Syvafen.KZR.ISZR.RobCtiPodleUdaju
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DorucovaciAdresaStavType
    {
        public int AdresaCr { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool AdresaCrSpecified { get; set; }
        public string AdresaOstatni { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public TypDorucovaciAdresyType typAdresy { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool typAdresySpecified { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public Syvafen.IDM.ISZR.StavType stav { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool stavSpecified { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public System.DateTime zmenaCas { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool zmenaCasSpecified { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public enum TypDorucovaciAdresyType
    {
        zahranicni = 1,
        ostatni = 2,
        textova = 3,
        postovniPrihradka = 4,
    }
}
