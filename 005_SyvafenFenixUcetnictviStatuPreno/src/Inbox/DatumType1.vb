' Adds nothing to DatumType. It declares the same XML type name again under a second schema
' namespace and registers its own two date subclasses for polymorphic serialization.
Namespace Inbox
<Serializable()>
<System.Xml.Serialization.XmlInclude(GetType(DokladDatumType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumPlatnostiType))>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType(TypeName:="DatumType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>
Public Class DatumType1
    Inherits DatumType

End Class
End Namespace
