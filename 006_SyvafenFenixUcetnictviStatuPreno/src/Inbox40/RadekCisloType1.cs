namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekCisloType", Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public partial class RadekCisloType1 : IdentifikatorType {
    }
}
