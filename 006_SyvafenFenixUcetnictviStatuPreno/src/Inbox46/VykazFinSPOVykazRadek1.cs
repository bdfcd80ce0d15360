namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public class VykazFinSPOVykazRadek1 {
        
        private nazevType5 polozkaNazevField;
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType skutecnostRokMinulyField;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        public nazevType5 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
}
