namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast5RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
    public class Cast5RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private TextType vysvetleniField;

        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        public TextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
}
