' Middle link of the date chain: it inherits everything from DatumType unchanged and only places
' it under the common-types namespace. It registers its subclass chain so XmlSerializer can
' resolve them through xsi:type.
Namespace Inbox
<Serializable()>
<System.Xml.Serialization.XmlInclude(GetType(DatumXMLOmezenyRozsahType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumVykazType))>
<System.Xml.Serialization.XmlInclude(GetType(DatumSestaveniType))>
<System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")>
<DebuggerStepThrough()>
<System.ComponentModel.DesignerCategory("code")>
<System.Xml.Serialization.XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>
Public Class DatumXMLType
    Inherits DatumType

End Class
End Namespace
