' Binds the Risre Types schema type RokType to RokType1, which adds nothing to PocetType's integer
' text. XmlInclude admits AplikaceHlavickaRokType wherever RokType1 is declared.
Namespace Inbox
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),
 System.SerializableAttribute(),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(TypeName:="RokType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")>
    Public Class RokType1
        Inherits PocetType
    End Class

End Namespace
