namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class TransferyPujckyPoskytnuteTypeVykazRadek {
        
        private znakUcelovyType znakUcelovyField;
        
        private NutsKodVycetType jednotkaUzemniKodField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public znakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        /// <remarks/>
        public NutsKodVycetType JednotkaUzemniKod {
            get {
                return this.jednotkaUzemniKodField;
            }
            set {
                this.jednotkaUzemniKodField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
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
