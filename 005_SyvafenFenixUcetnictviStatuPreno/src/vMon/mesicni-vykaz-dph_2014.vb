Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace vMon


    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DanPrijemOdvodyDodatecneType", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class DanPrijemOdvodyDodatecneType1
        Inherits FinancniCastkaType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="DanPrijemTrida5Type", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class DanPrijemTrida5Type1
        Inherits FinancniCastkaType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="MaterialProdanyType", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class MaterialProdanyType1
        Inherits FinancniCastkaType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="PapiryCenneProdaneType", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class PapiryCenneProdaneType1
        Inherits FinancniCastkaType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="OdpisyType", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class OdpisyType1
        Inherits FinancniCastkaType
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="CestovneType", [Namespace]:="urn:cz:isvs:micr:schemas:AccountTypes:v1")>  _
    Partial Public Class CestovneType1
        Inherits FinancniCastkaType
    End Class
End Namespace
