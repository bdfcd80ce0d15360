' Binds IdentifikatorType content to the XML type UcetSyntetickyCisloType in the AccountTypes
' namespace, and the row classes of the five Soupis reports use it for their account field.
#Region "Imports"
Imports System.Xml.Serialization
#End Region

Namespace vMon


 <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:AccountTypes:v1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Serializable()>  _
Public Class UcetSyntetickyCisloType
    Inherits IdentifikatorType
End Class
End Namespace
