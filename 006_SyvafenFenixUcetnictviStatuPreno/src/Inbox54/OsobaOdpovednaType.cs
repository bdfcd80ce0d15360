namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using Base;
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;

    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class OsobaOdpovednaType : IOsobaOdpovedna {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [XmlIgnore]
        public string EmailValue {
            get => OsobaKontaktniEmail?.Value;
            set {
                if (OsobaKontaktniEmail == null) {
                    OsobaKontaktniEmail = new EmailType();
                }

                OsobaKontaktniEmail.Value = value;
            }
        }

        [XmlIgnore]
        public string JmenoValue {
            get => OsobaKontaktniJmeno?.Value;
            set {
                if (OsobaKontaktniJmeno == null) {
                    OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                }

                OsobaKontaktniJmeno.Value = value;
            }
        }

        [XmlIgnore]
        public string TelefonValue {
            get => OsobaKontaktniTelefon?.Value;
            set {
                if (OsobaKontaktniTelefon == null) {
                    OsobaKontaktniTelefon = new FaxTelefonCisloType {Value = value};
                }
                else {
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
