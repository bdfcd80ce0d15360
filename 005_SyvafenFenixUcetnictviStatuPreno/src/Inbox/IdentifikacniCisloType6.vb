' Binds the PAP Cast16 schema's IdentifikacniCisloType to TextType with no members of its own;
' only the namespace sets it apart from IdentifikacniCisloType5.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>
Public Class IdentifikacniCisloType6
    Inherits TextType

End Class
End Namespace
