namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast4RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class Cast4RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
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
        
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
}
