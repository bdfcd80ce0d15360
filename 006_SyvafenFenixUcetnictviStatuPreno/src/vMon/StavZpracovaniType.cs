namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class StavZpracovaniType {
        
        private TransactionIdType refIdPrenosuField;
        
        private StavIdType stavIdField;
        
        private ZaznamTypType stavTypField;
        
        private StavNazevType stavNazevField;
        
        private TextType stavPopisField;
        
        private DetailZpracovaniType[] detailyZpracovaniField;
        
        public TransactionIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        public StavIdType StavId {
            get {
                return this.stavIdField;
            }
            set {
                this.stavIdField = value;
            }
        }
        
        public ZaznamTypType StavTyp {
            get {
                return this.stavTypField;
            }
            set {
                this.stavTypField = value;
            }
        }
        
        public StavNazevType StavNazev {
            get {
                return this.stavNazevField;
            }
            set {
                this.stavNazevField = value;
            }
        }
        
        public TextType StavPopis {
            get {
                return this.stavPopisField;
            }
            set {
                this.stavPopisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("DetailZpracovani", IsNullable=false)]
        public DetailZpracovaniType[] DetailyZpracovani {
            get {
                return this.detailyZpracovaniField;
            }
            set {
                this.detailyZpracovaniField = value;
            }
        }
    }
}
