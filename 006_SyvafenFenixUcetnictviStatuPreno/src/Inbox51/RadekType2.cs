namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class RadekType2 {
        
        private PopisTextType2 titulDotacniField;
        
        private FinancniCastkaType transferySchvaleneHodnotaField;
        
        private FinancniCastkaType transferySkutecnostHodnotaField;
        
        /// <remarks/>
        public PopisTextType2 TitulDotacni {
            get {
                return this.titulDotacniField;
            }
            set {
                this.titulDotacniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType TransferySchvaleneHodnota {
            get {
                return this.transferySchvaleneHodnotaField;
            }
            set {
                this.transferySchvaleneHodnotaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType TransferySkutecnostHodnota {
            get {
                return this.transferySkutecnostHodnotaField;
            }
            set {
                this.transferySkutecnostHodnotaField = value;
            }
        }
    }
}
