// Place, address and certificate schema types of this ISZR service as its replies carry them (each service's proxy has its own).
namespace Syvafen.KZR.ISZR.RobCtiAifo2
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MistoNarozeniStavType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoNarozeniType
    {
        [System.Xml.Serialization.XmlElementAttribute("MistoCr", typeof(MistoCrType))]
        [System.Xml.Serialization.XmlElementAttribute("MistoSvet", typeof(MistoSvetType))]
        public object Item { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoNarozeniStavType : MistoNarozeniType
    {
        [System.Xml.Serialization.XmlAttributeAttribute()] public Syvafen.IDM.ISZR.StavType stav { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool stavSpecified { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public System.DateTime zmenaCas { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool zmenaCasSpecified { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MistoUmrtiStavType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoUmrtiType
    {
        [System.Xml.Serialization.XmlElementAttribute("MistoCr", typeof(MistoCrType))]
        [System.Xml.Serialization.XmlElementAttribute("MistoSvet", typeof(MistoSvetType))]
        public object Item { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoUmrtiStavType : MistoUmrtiType
    {
        [System.Xml.Serialization.XmlAttributeAttribute()] public Syvafen.IDM.ISZR.StavType stav { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool stavSpecified { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public System.DateTime zmenaCas { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool zmenaCasSpecified { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AdresaPobytuStavType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class AdresaPobytuType
    {
        [System.Xml.Serialization.XmlAttributeAttribute()] public bool adresaUradu { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool adresaUraduSpecified { get; set; }
        [System.Xml.Serialization.XmlTextAttribute()] public int Value { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class AdresaPobytuStavType : AdresaPobytuType
    {
        [System.Xml.Serialization.XmlAttributeAttribute()] public Syvafen.IDM.ISZR.StavType stav { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool stavSpecified { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public System.DateTime zmenaCas { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool zmenaCasSpecified { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DorucovaciAdresaStavType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DorucovaciAdresaType
    {
        public int AdresaCr { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool AdresaCrSpecified { get; set; }
        public string AdresaOstatni { get; set; }
        [System.Xml.Serialization.XmlAttributeAttribute()] public TypDorucovaciAdresyType typAdresy { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool typAdresySpecified { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DorucovaciAdresaStavType : DorucovaciAdresaType
    {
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
        schrana,
        cisloPostovnihoUradu,
        postovniPrihradka,
        adresar,
    }
}


namespace Syvafen.KZR.ISZR.RobCtiAifo2
{
    // The certificate schema type of this service's reply (the base of its CertifikatStavType).
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CertifikatStavType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class CertifikatType
    {
        public long SerioveCislo { get; set; }
        public string Vydavatel { get; set; }
        public System.DateTime PlatnostDo { get; set; }
        public System.DateTime OdvolanoOd { get; set; }
        [System.Xml.Serialization.XmlIgnoreAttribute()] public bool OdvolanoOdSpecified { get; set; }
    }
}
