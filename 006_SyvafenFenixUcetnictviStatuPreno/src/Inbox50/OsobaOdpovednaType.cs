namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {
    using System.Xml.Serialization;

    /// <summary>
    /// A person of a statement header (name, email, phone), as in the other inbox versions; the
    /// business code reads and fills it through IOsobaOdpovedna.
    /// </summary>
    [System.SerializableAttribute()]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaOdpovednaType : Base.IOsobaOdpovedna {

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
                    OsobaKontaktniTelefon = new FaxTelefonCisloType();
                }

                OsobaKontaktniTelefon.Value = value;
            }
        }

        public OsobaKontaktniJmenoType OsobaKontaktniJmeno { get; set; }

        public EmailType OsobaKontaktniEmail { get; set; }

        public FaxTelefonCisloType OsobaKontaktniTelefon { get; set; }
    }
}
