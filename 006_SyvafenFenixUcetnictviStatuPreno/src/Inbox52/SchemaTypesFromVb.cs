// Classes of the CSUIS schemas that the business code builds in this version and that no C# file
// held; the business part keeps the same generated classes in Visual Basic (the comment names the
// file), and they are written here in C# with their serialization attributes.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/vMon/Reference.RezervaceAndRozpoctoveOpatreni.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageFooterType {
        [System.Xml.Serialization.XmlElementAttribute("Signature", Namespace="http://www.w3.org/2000/09/xmldsig#")]
        public SignatureType[] Signature { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Priloha", IsNullable=false)]
        public PrilohaType[] Prilohy { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/Inbox/FindXMLSerialization.2024.xsd.Designer.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
    public partial class VykazPKPCast5 {
        public VykazKonsolidacniHlavickaType VykazHlavicka { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekType1[] Cast5 { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/Inbox/FindXMLSerialization.2024.xsd.Designer.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
    public partial class VykazPKPCast6 {
        public VykazKonsolidacniHlavickaType VykazHlavicka { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekType1[] Cast6 { get; set; }

    }
}
