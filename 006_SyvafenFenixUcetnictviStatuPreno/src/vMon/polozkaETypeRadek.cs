namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class polozkaETypeRadek {
        
        private DokumentObsahType1 komentarField;
        
        private TextType polozkaSouvisejiciField;
        
        public DokumentObsahType1 Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
        
        public TextType PolozkaSouvisejici {
            get {
                return this.polozkaSouvisejiciField;
            }
            set {
                this.polozkaSouvisejiciField = value;
            }
        }
    }
}
