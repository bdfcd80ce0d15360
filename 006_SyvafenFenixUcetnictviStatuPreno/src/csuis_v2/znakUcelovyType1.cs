namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="znakUcelovyType", Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class znakUcelovyType1 : IdentifikatorType {
    }
}
