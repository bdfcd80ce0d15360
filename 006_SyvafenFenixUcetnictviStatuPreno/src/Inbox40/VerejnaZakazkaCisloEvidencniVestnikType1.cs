namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="VerejnaZakazkaCisloEvidencniVestnikType", Namespace="urn:cz:isvs:micr:schemas:VZTypes:v1")]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType {
    }
}
