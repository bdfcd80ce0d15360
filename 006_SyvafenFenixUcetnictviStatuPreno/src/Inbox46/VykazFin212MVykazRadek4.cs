namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek4 {
        
        private nazevType1 ucetNazevField;
        
        private radekCisloCastVIType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        public nazevType1 UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }
        
        public radekCisloCastVIType RadekCislo {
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
        
        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }
        
        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
}
