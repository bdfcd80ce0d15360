namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class VykazRadekCastIType {
        
        private PolozkaFinType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType prijmyRFField;
        
        private FinancniCastkaType prijmyZapojenoField;
        
        private FinancniCastkaType pouzitoField;
        
        private FinancniCastkaType snizeniDuvodyJineField;
        
        private FinancniCastkaType prevodProstredkyNecerpaneField;
        
        private FinancniCastkaType zustatekField;

        public PolozkaFinType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }
        
        public FinancniCastkaType PrijmyRF {
            get {
                return this.prijmyRFField;
            }
            set {
                this.prijmyRFField = value;
            }
        }
        
        public FinancniCastkaType PrijmyZapojeno {
            get {
                return this.prijmyZapojenoField;
            }
            set {
                this.prijmyZapojenoField = value;
            }
        }
        
        public FinancniCastkaType Pouzito {
            get {
                return this.pouzitoField;
            }
            set {
                this.pouzitoField = value;
            }
        }
        
        public FinancniCastkaType SnizeniDuvodyJine {
            get {
                return this.snizeniDuvodyJineField;
            }
            set {
                this.snizeniDuvodyJineField = value;
            }
        }
        
        public FinancniCastkaType PrevodProstredkyNecerpane {
            get {
                return this.prevodProstredkyNecerpaneField;
            }
            set {
                this.prevodProstredkyNecerpaneField = value;
            }
        }
        
        public FinancniCastkaType Zustatek {
            get {
                return this.zustatekField;
            }
            set {
                this.zustatekField = value;
            }
        }
    }
}
