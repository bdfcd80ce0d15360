/*
 * Identifier type written under the XML type name RadekCisloType in the Fin_REF namespace. The
 * class name differs, but it adds nothing to IdentifikatorType.
 */
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(TypeName = "RadekCisloType", Namespace = "urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class RadekCisloType1 : IdentifikatorType
    {
    }
}
