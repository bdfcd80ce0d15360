' Adds no members to DatumXMLType. It gives the inherited date value, objektID and extra
' attributes a distinct XML type in the statement-types namespace, and registers two further
' subclasses.
Namespace Inbox
<Serializable()>
<System.Xml.Serialization.XmlInclude(GetType(DatumVykazType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumSestaveniType))>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
Public Class DatumXMLOmezenyRozsahType
    Inherits DatumXMLType

End Class
End Namespace
