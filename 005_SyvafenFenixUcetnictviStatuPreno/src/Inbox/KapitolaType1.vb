' Binds the StatementTypes schema type KapitolaType to a class named KapitolaType1. It adds no
' members, so it carries PocetType's integer text and attributes unchanged.
Namespace Inbox

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="KapitolaType", [Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
    Public Class KapitolaType1
        Inherits PocetType
    End Class

End Namespace
