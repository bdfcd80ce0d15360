namespace Syvafen.KZR.ISZR {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:CommonTypy:v1")]
    public enum TypVymennehoFormatuType {
        
        ST_UZSZ,
        
        ST_UZHZ,
        
        ST_UKSG,
        
        ST_UKSH,
        
        ST_UKSO,
        
        OB_UZSZ,
        
        OB_UZHZ,
        
        OB_UKSH,
        
        ST_ZZSZ,
        
        ST_ZZHZ,
        
        ST_ZKSG,
        
        ST_ZKSH,
        
        ST_ZKSO,
        
        ST_UCIS,
        
        ST_ZCIS,
        
        ST_UVOH,
    }
}
