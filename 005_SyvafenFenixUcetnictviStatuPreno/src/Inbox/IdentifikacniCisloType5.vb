' Maps the XML type IdentifikacniCisloType of the SoupisZavazku schema onto TextType unchanged, so
' its content serializes exactly as the base class defines.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Inbox

Namespace Inbox
''' <summary>
''' The XmlType name and namespace, not the class name, decide how XmlSerializer matches this type.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazku:v1")>
Public Class IdentifikacniCisloType5
    Inherits TextType

End Class
End Namespace
