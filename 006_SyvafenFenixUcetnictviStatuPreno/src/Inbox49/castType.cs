namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    
    
    /// <remarks/>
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
        
        /// <remarks/>
        public prostredkyPenezniFondyType ProstredkyPenezniFondy {
            get {
                return this.prostredkyPenezniFondyField;
            }
            set {
                this.prostredkyPenezniFondyField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniStavPocatekType ProstredkyPenezniStavPocatek {
            get {
                return this.prostredkyPenezniStavPocatekField;
            }
            set {
                this.prostredkyPenezniStavPocatekField = value;
            }
        }
        
        /// <remarks/>
        public prijmyType Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }
        
        /// <remarks/>
        public vydajeType Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniZmenaStavuType ProstredkyPenezniZmenaStavu {
            get {
                return this.prostredkyPenezniZmenaStavuField;
            }
            set {
                this.prostredkyPenezniZmenaStavuField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy {
            get {
                return this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
            }
            set {
                this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value;
            }
        }
    }
}
