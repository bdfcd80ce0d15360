namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "DanPrijemOdvodyDodatecneType", Namespace = "urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class DanPrijemOdvodyDodatecneType1 : FinancniCastkaType

    {
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "DanPrijemTrida5Type", Namespace = "urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class DanPrijemTrida5Type1 : FinancniCastkaType

    {
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "MaterialProdanyType", Namespace = "urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class MaterialProdanyType1 : FinancniCastkaType

    {
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "PapiryCenneProdaneType", Namespace = "urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class PapiryCenneProdaneType1 : FinancniCastkaType

    {
    }

    [System.Serializable]
    [System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThrough]
    [System.ComponentModel.DesignerCategory("code")]
    [System.Xml.Serialization.XmlType(TypeName = "CestovneType", Namespace = "urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class CestovneType1 : FinancniCastkaType

    {
    }
}
