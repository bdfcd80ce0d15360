' Maps nazevType of the Fin_SPO_RIS schema to TextType; it shares its XML type name with
' nazevType4, and only the namespace differs.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")>
Public Class nazevType5
    Inherits TextType
End Class
End Namespace
