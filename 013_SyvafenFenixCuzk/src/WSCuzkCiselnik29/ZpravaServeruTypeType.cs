namespace Syvafen.Fenix.Cuzk.WSCuzkCiselnik29 {
    using System.Xml.Serialization;
    using System.CodeDom.Compiler;
    using System;
    using System.Xml;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/baseTypes/v2.9")]
    public enum ZpravaServeruTypeType {
        
        INFORMACE,
        
        VAROVANI,
        
        CHYBA,
    }
}
