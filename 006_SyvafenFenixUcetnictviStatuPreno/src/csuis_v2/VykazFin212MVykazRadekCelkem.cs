namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class VykazFin212MVykazRadekCelkem {
        
        private FinancniCastkaType prijmyVysledekField;
        
        private FinancniCastkaType vydajeVysledekField;
        
        private FinancniCastkaType rozdilField;
        
        /// <remarks/>
        public FinancniCastkaType PrijmyVysledek {
            get {
                return this.prijmyVysledekField;
            }
            set {
                this.prijmyVysledekField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajeVysledek {
            get {
                return this.vydajeVysledekField;
            }
            set {
                this.vydajeVysledekField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Rozdil {
            get {
                return this.rozdilField;
            }
            set {
                this.rozdilField = value;
            }
        }
    }
}
