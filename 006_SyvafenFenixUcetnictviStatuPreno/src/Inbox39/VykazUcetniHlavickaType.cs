namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazUcetniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;

        public override IOsobaKontaktni GetOsobaKontaktni() { return OsobaKontaktni; }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon) {
            if (OsobaKontaktni == null) OsobaKontaktni = new OsobaKontaktniType();

            OsobaKontaktni.JmenoValue = jmeno;
            OsobaKontaktni.EmailValue = email;
            OsobaKontaktni.TelefonValue = telefon;
        }


        /// <remarks/>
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
