using System;
using System.Xml.Serialization;


namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public partial class RadekAktivaPasivaType {
        
        private PolozkaCisloType1 polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType vyseHrubaField;
        
        private FinancniCastkaType upravaField;
        
        private FinancniCastkaType vyseCistaField;
        
        /// <remarks/>
        public PolozkaCisloType1 PolozkaCislo {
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
        public FinancniCastkaType VyseHruba {
            get {
                return this.vyseHrubaField;
            }
            set {
                this.vyseHrubaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Uprava {
            get {
                return this.upravaField;
            }
            set {
                this.upravaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VyseCista {
            get {
                return this.vyseCistaField;
            }
            set {
                this.vyseCistaField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaCisloType", Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public partial class PolozkaCisloType1 : IdentifikatorType {
    }
}
