namespace Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto {
    using System.Diagnostics;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto:v1")]
    public partial class RuianCtiPrvekAdresniMistoType : IszrZadostAbstractType {
        
        private RuianCtiPrvekAdresniMistoTypeZadost zadostField;
        
        /// <remarks/>
        public RuianCtiPrvekAdresniMistoTypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto:v1")]
    public partial class RuianCtiPrvekAdresniMistoTypeZadost {
        
        private CtiAdresniMistoDotazType ruianCtiPrvekAdresniMistoDataField;
        
        /// <remarks/>
        public CtiAdresniMistoDotazType RuianCtiPrvekAdresniMistoData {
            get {
                return this.ruianCtiPrvekAdresniMistoDataField;
            }
            set {
                this.ruianCtiPrvekAdresniMistoDataField = value;
            }
        }
    }
}
