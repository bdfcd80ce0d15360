namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek5 {
        
        private nazevType1 nazevField;
        
        private radekCisloCastVIIType radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public nazevType1 Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public radekCisloCastVIIType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
}
