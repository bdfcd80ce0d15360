/*
 * Identifier type written under the XML name VerejnaZakazkaCisloEvidencniVestnikType in the
 * VZTypes namespace. It only renames IdentifikatorType and adds no members.
 */
namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(TypeName = "VerejnaZakazkaCisloEvidencniVestnikType", Namespace = "urn:cz:isvs:micr:schemas:VZTypes:v1")]
    public class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType
    {
    }
}
