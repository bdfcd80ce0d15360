namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    public class VykazFinSPORISVykazRadek1 {
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSkutecnostField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetNavrhField;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetNavrhVyhledRokN2Field;
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSkutecnost {
            get {
                return this.rozpocetSkutecnostField;
            }
            set {
                this.rozpocetSkutecnostField = value;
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
        
        public FinancniCastkaType RozpocetNavrh {
            get {
                return this.rozpocetNavrhField;
            }
            set {
                this.rozpocetNavrhField = value;
            }
        }
        
        public FinancniCastkaType RozpocetNavrhVyhledRokN1 {
            get {
                return this.rozpocetNavrhVyhledRokN1Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetNavrhVyhledRokN2 {
            get {
                return this.rozpocetNavrhVyhledRokN2Field;
            }
            set {
                this.rozpocetNavrhVyhledRokN2Field = value;
            }
        }
    }
}
