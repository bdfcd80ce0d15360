using System.CodeDom.Compiler;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaKontaktniType : Base.IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [XmlIgnore]
        public string EmailValue {
            get {
                if (this.OsobaKontaktniEmail != null) {
                    return this.OsobaKontaktniEmail.Value;
                }

                return null;
            }
            set {
                if (this.OsobaKontaktniEmail == null)
                    this.OsobaKontaktniEmail = new EmailType();
                this.OsobaKontaktniEmail.Value = value;
            }
        }

        [XmlIgnore]
        public string JmenoValue {
            get {
                if (this.OsobaKontaktniJmeno != null) {
                    return this.OsobaKontaktniJmeno.Value;
                }

                return null;
            }
            set {
                if (this.OsobaKontaktniJmeno == null)
                    this.OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                this.OsobaKontaktniJmeno.Value = value;
            }
        }

        [XmlIgnore]
        public string TelefonValue {
            get {
                if (this.OsobaKontaktniTelefon != null) {
                    return this.OsobaKontaktniTelefon.Value;
                }

                return null;
            }
            set {
                if (this.OsobaKontaktniTelefon == null)
                    this.OsobaKontaktniTelefon = new FaxTelefonCisloType { Value = value };
                else this.OsobaKontaktniTelefon.Value = value;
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
