namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazKonsolidacniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;

        public override Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if (this.OsobaKontaktni == null)
                this.OsobaKontaktni = new OsobaKontaktniType();
            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }

        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }
    }
}
