#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaOdpovednaType : IOsobaOdpovedna {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [XmlIgnore()]
        public string EmailValue
        {
            get
            {
                return OsobaKontaktniEmail?.Value;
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

        [XmlIgnore()]
        public string JmenoValue
        {
            get
            {
                return OsobaKontaktniJmeno?.Value;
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

        [XmlIgnore()]
        public string TelefonValue
        {
            get
            {
                return OsobaKontaktniTelefon?.Value;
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

#pragma warning restore 1591
