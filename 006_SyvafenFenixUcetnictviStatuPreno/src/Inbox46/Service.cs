namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlType(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1", TypeName="DanPrijemOdvodyDodatecneType")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DanPrijemOdvodyDodatecneType1 : FinancniCastkaType {
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlType(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1", TypeName="DanPrijemTrida5Type")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DanPrijemTrida5Type1 : FinancniCastkaType {
    }
    
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlType(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1", TypeName="VyzkumVyvojType")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VyzkumVyvojType1 : FinancniCastkaType {
    }
}
