namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="BinarniDataType", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class BinarniDataType1 : BinarniDataType {
    }
}
