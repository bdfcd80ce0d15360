' Maps nazevType of the Fin_1_12_SF schema to TextType; the suffix keeps it apart from other
' nazevType classes in other namespaces.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>
Public Class nazevType4
    Inherits TextType
End Class
End Namespace
