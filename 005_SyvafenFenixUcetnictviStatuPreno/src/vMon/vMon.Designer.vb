Imports System.ComponentModel
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
    Public Class IdentifikacniCisloType8
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")>  _
    Public Class IdentifikacniCisloType7
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisPohledavek:v1")>  _
    Public Class IdentifikacniCisloType6
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")>  _
    Public Class IdentifikacniCisloType5
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="RadekCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class RadekCisloType2
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1")>  _
    Public Class IdentifikacniCisloType4
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CinnostType", [Namespace]:="urn:cz:isvs:micr:schemas:SoupisZavazkuPodminenych:v1")>  _
    Public Class CinnostType3
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
    Public Class IdentifikacniCisloType3
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")>  _
    Public Class IdentifikacniCisloType2
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:CUS0014:v1")>  _
    Public Class nazevType1
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="radekCisloCastIIIType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
    Public Class radekCisloCastIIIType1
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
    Public Class IdentifikacniCisloType1
        Inherits TextType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="TextType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
    Public Class TextType1
        Inherits TextType
    End Class
    
End Namespace
