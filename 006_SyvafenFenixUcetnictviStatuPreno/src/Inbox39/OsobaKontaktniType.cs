namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaKontaktniType : IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;

        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [XmlIgnore]
        public string EmailValue {
            get
            {
                if (OsobaKontaktniEmail != null)
                    return OsobaKontaktniEmail.Value;
                else
                    return null;
            }
            set
            {
                if (OsobaKontaktniEmail == null)
                {
                    OsobaKontaktniEmail = new EmailType();
                }
                OsobaKontaktniEmail.Value = value;
            }
        }

        [XmlIgnore]
        public string JmenoValue {
            get
            {
                if (OsobaKontaktniJmeno != null)
                    return OsobaKontaktniJmeno.Value;
                else
                    return null;
            }
            set
            {
                if (OsobaKontaktniJmeno == null)
                {
                    OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                }
                OsobaKontaktniJmeno.Value = value;
            }
        }

        [XmlIgnore]
        public string TelefonValue {
            get
            {
                if (OsobaKontaktniTelefon != null)
                    return OsobaKontaktniTelefon.Value;
                else
                    return null;
            }
            set
            {
                if (OsobaKontaktniTelefon == null)
                {
                    OsobaKontaktniTelefon = new FaxTelefonCisloType { Value = value };
                }
                else
                {
                    OsobaKontaktniTelefon.Value = value;
                }
            }
        }
        
        /// <remarks/>
        public OsobaKontaktniJmenoType OsobaKontaktniJmeno {
            get {
                return this.osobaKontaktniJmenoField;
            }
            set {
                this.osobaKontaktniJmenoField = value;
            }
        }

        /// <remarks/>
        public EmailType OsobaKontaktniEmail {
            get {
                return this.osobaKontaktniEmailField;
            }
            set {
                this.osobaKontaktniEmailField = value;
            }
        }

        /// <remarks/>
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
