' Maps radekCisloCastIIIType of the Fin_1_12_SF schema to TextType without extra members, so its
' XML form is the same as the base class's.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="radekCisloCastIIIType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>
Public Class radekCisloCastIIIType1
    Inherits TextType
End Class
End Namespace
