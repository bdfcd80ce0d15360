' Declares a TextType subclass in the CoreComponentTypes namespace that serves as the shared base
' for several name-like types, which XmlSerializer accepts wherever this type is expected.
Namespace Inbox
''' <summary>
''' The XmlInclude list lets XmlSerializer write and read those subclasses through xsi:type, and a
''' subclass left off the list makes serialization fail.
''' </summary>
<System.SerializableAttribute(), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaPobockaNazevType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SmlouvaNazevType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaNazevType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDruhType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektPravniFormaNazevType)), _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CinnostEkonomickaNACENazevType)), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
Public Class _NazevType
    Inherits TextType
End Class
End Namespace
