' Maps RadekCisloType of the UcetniZaverkaPriloha schema to TextType; the class adds nothing, so
' reading and writing behave as in the base.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RadekCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>
Public Class RadekCisloType1
    Inherits TextType
End Class
End Namespace
