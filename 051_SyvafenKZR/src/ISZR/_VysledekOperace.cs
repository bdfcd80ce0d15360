namespace Syvafen.KZR.ISZR {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:ros:schemas:RosEditaceTypy:v1")]
    public enum StatutarniOrganStavTypeStav {
        
        spravny,
        
        nespravny,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum PrevodAifoStatusType {
        
        AifoZdrojNenalezeno,
        
        AifoZdrojNeplatne,
        
        AifoCilNeexistuje,
        
        AifoCilNeplatne,
    }
}
