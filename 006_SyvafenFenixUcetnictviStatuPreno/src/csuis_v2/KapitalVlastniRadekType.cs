namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public partial class KapitalVlastniRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType stavZvyseniField;
        
        private FinancniCastkaType stavSnizeniField;
        
        private FinancniCastkaType obdobiBezneField;
        
        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavZvyseni {
            get {
                return this.stavZvyseniField;
            }
            set {
                this.stavZvyseniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavSnizeni {
            get {
                return this.stavSnizeniField;
            }
            set {
                this.stavSnizeniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
    }
}
