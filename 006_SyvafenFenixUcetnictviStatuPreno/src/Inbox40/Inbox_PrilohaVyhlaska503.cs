#pragma warning disable

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
    public partial class castType {
        
        private prostredkyPenezniFondyType prostredkyPenezniFondyField;
        
        private prostredkyPenezniStavPocatekType prostredkyPenezniStavPocatekField;
        
        private prijmyType prijmyField;
        
        private vydajeType vydajeField;
        
        private prostredkyPenezniZmenaStavuType prostredkyPenezniZmenaStavuField;
        
        private prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
        
        public prostredkyPenezniFondyType ProstredkyPenezniFondy {
            get {
                return this.prostredkyPenezniFondyField;
            }
            set {
                this.prostredkyPenezniFondyField = value;
            }
        }
        
        public prostredkyPenezniStavPocatekType ProstredkyPenezniStavPocatek {
            get {
                return this.prostredkyPenezniStavPocatekField;
            }
            set {
                this.prostredkyPenezniStavPocatekField = value;
            }
        }
        
        public prijmyType Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }
        
        public vydajeType Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }
        
        public prostredkyPenezniZmenaStavuType ProstredkyPenezniZmenaStavu {
            get {
                return this.prostredkyPenezniZmenaStavuField;
            }
            set {
                this.prostredkyPenezniZmenaStavuField = value;
            }
        }
        
        public prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy {
            get {
                return this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
            }
            set {
                this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaHodnotaTextType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class PolozkaHodnotaTextType1 {
        
        private FinancniCastkaType hodnotaField;
        
        private DokumentObsahType1 textField;
        
        public FinancniCastkaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        public DokumentObsahType1 Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
}
