#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaCisloType", Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public class PolozkaCisloType1 : IdentifikatorType {
    }
}

#pragma warning restore 1591
