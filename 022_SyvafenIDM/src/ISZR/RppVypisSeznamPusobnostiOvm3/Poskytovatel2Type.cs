namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using System.Xml.Serialization;
    using System.Web.Services;
    using System;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.CodeDom.Compiler;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public class Poskytovatel2Type {
        
        private string identifikatorOvmField;
        
        private string identifikatorKategorieOvmField;
        
        private string pusobnostField;
        
        private MistniPrislusnostSubjVypisType[] seznamMistniPrislusnostSubjField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorKategorieOvm {
            get {
                return this.identifikatorKategorieOvmField;
            }
            set {
                this.identifikatorKategorieOvmField = value;
            }
        }
        
        public string Pusobnost {
            get {
                return this.pusobnostField;
            }
            set {
                this.pusobnostField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("MistniPrislusnostSubj", IsNullable=false)]
        public MistniPrislusnostSubjVypisType[] SeznamMistniPrislusnostSubj {
            get {
                return this.seznamMistniPrislusnostSubjField;
            }
            set {
                this.seznamMistniPrislusnostSubjField = value;
            }
        }
    }
}
