namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    /// <remarks/>
    [System.Xml.Serialization.XmlType(TypeName = "DokumentObsahType", Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Serializable()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class DokumentObsahType1 : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(TypeName = "popisType", Namespace = "urn:cz:isvs:micr:schemas:CUS0002:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Serializable()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class popisType1 : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(TypeName = "nazevType", Namespace = "urn:cz:isvs:micr:schemas:CUS0002:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Serializable()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class nazevType4 : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(ZnakUcelovy1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class ZnakUcelovyType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(TypeName = "ZdrojType", Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Serializable()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class ZdrojType1 : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(ZakazkaVerejnaCisloEvidencni1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class ZakazkaVerejnaCisloEvidencniType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(Ucel1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class UcelType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(SymbolVariabilni1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class SymbolVariabilniType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(SymbolSpecificky1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class SymbolSpecifickyType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(RezervacePolozkaText1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class RezervacePolozkaTextType : TextType {
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    [System.Xml.Serialization.XmlInclude(typeof(RezervaceCislo1Type))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class RezervaceCisloType : TextType {
    }
}
