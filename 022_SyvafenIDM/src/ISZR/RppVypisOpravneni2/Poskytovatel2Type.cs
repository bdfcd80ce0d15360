namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class Poskytovatel2Type {
        
        private string identifikatorOvmField;
        
        private string identifikatorKategorieOvmField;
        
        private string pusobnostField;
        
        private MistniPrislusnostSubjVypisType[] seznamMistniPrislusnostSubjField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorKategorieOvm {
            get {
                return this.identifikatorKategorieOvmField;
            }
            set {
                this.identifikatorKategorieOvmField = value;
            }
        }
        
        /// <remarks/>
        public string Pusobnost {
            get {
                return this.pusobnostField;
            }
            set {
                this.pusobnostField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class MistniPrislusnostSubjVypisType {
        
        private string typSubjektuField;
        private string mistniPrislusnostField;

        /// <remarks/>
        public string TypSubjektu {
            get {
                return this.typSubjektuField;
            }
            set {
                this.typSubjektuField = value;
            }
        }
        
        /// <remarks/>
        public string MistniPrislusnost {
            get {
                return this.mistniPrislusnostField;
            }
            set {
                this.mistniPrislusnostField = value;
            }
        }
    }
}
