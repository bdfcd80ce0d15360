namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class RadekType3 {
        
        private SkladbaRozpoctovaPodseskupeniType polozkaPodseskupeniField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private PopisTextType1 vysvetleniField;
        
        /// <remarks/>
        public SkladbaRozpoctovaPodseskupeniType PolozkaPodseskupeni {
            get {
                return this.polozkaPodseskupeniField;
            }
            set {
                this.polozkaPodseskupeniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        /// <remarks/>
        public PopisTextType1 Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
}
