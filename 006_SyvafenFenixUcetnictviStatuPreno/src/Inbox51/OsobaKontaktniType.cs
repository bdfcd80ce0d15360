#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using OsobaKontaktniJmenoType = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.OsobaKontaktniJmenoType;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaKontaktniType : IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;
        
        [XmlIgnoreAttribute()]
        public string EmailValue
        {
            get {
                if((this.OsobaKontaktniEmail != null)) {
                    return this.OsobaKontaktniEmail.Value;
                }
                else {
                    return null;
                }
            }
            set
            {
                if ((this.OsobaKontaktniEmail == null))
                {
                    this.OsobaKontaktniEmail = new EmailType();
                }
                this.OsobaKontaktniEmail.Value = value;
            }
        }
        
        [XmlIgnoreAttribute()]
        public string JmenoValue
        {
            get {
                if((this.OsobaKontaktniJmeno != null)) {
                    return this.OsobaKontaktniJmeno.Value;
                }
                else {
                    return null;
                }
            }
            set
            {
                if ((this.OsobaKontaktniJmeno == null))
                {
                    this.OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                }
                this.OsobaKontaktniJmeno.Value = value;
            }
        }
        
        [XmlIgnoreAttribute()]
        public string TelefonValue
        {
            get {
                if((this.OsobaKontaktniTelefon != null)) {
                    return this.OsobaKontaktniTelefon.Value;
                }
                else {
                    return null;
                }
            }
            set
            {
                if ((this.OsobaKontaktniTelefon == null))
                {
                    this.OsobaKontaktniTelefon = new FaxTelefonCisloType();
					this.OsobaKontaktniTelefon.Value = value;
				}
                else
                {
                    this.OsobaKontaktniTelefon.Value = value;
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

#pragma warning restore
