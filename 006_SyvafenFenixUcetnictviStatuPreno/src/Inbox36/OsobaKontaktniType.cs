namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class OsobaKontaktniType : IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [XmlIgnore]
        public string EmailValue
        {
            get
            {
                if (this.OsobaKontaktniEmail != null)
                    return this.OsobaKontaktniEmail.Value;
                return null;
            }
            set
            {
                if (this.OsobaKontaktniEmail == null)
                    this.OsobaKontaktniEmail = new EmailType();
                this.OsobaKontaktniEmail.Value = value;
            }
        }

        [XmlIgnore]
        public string JmenoValue
        {
            get
            {
                if (this.OsobaKontaktniJmeno != null)
                    return this.OsobaKontaktniJmeno.Value;
                return null;
            }
            set
            {
                if (this.OsobaKontaktniJmeno == null)
                    this.OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                this.OsobaKontaktniJmeno.Value = value;
            }
        }

        [XmlIgnore]
        public string TelefonValue
        {
            get
            {
                if (this.OsobaKontaktniTelefon != null)
                    return this.OsobaKontaktniTelefon.Value;
                return null;

            }
            set
            {
                if (this.OsobaKontaktniTelefon == null)
                    this.OsobaKontaktniTelefon = new FaxTelefonCisloType()
                    {
                        Value = value
                    };
                else
                    this.OsobaKontaktniTelefon.Value = value;
            }
        }

        public OsobaKontaktniJmenoType OsobaKontaktniJmeno {
            get {
                return this.osobaKontaktniJmenoField;
            }
            set {
                this.osobaKontaktniJmenoField = value;
            }
        }
        
        public EmailType OsobaKontaktniEmail {
            get {
                return this.osobaKontaktniEmailField;
            }
            set {
                this.osobaKontaktniEmailField = value;
            }
        }
        
        public FaxTelefonCisloType OsobaKontaktniTelefon {
            get {
                return this.osobaKontaktniTelefonField;
            }
            set {
                this.osobaKontaktniTelefonField = value;
            }
        }
    }
}
