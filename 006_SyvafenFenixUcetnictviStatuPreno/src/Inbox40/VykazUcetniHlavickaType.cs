/*
 * Header variant with the same contact person handling as VykazKonsolidacniHlavickaType: a stored
 * OsobaKontaktniType returned by GetOsobaKontaktni and filled by SetOsobaKontaktni.
 */
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazUcetniHlavickaType : VykazHlavickaType
    {
        private OsobaKontaktniType osobaKontaktniField;

        /// <inheritdoc />
        public override IOsobaKontaktni GetOsobaKontaktni()
        {
            return OsobaKontaktni;
        }

        /// <inheritdoc />
        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            // Reuses an existing contact object, so only the name, e-mail and phone values change.
            // Each string is passed to OsobaKontaktniType's setters, which create missing
            // wrappers.
            if (OsobaKontaktni == null)
            {
                OsobaKontaktni = new OsobaKontaktniType();
            }

            OsobaKontaktni.JmenoValue = jmeno;
            OsobaKontaktni.EmailValue = email;
            OsobaKontaktni.TelefonValue = telefon;
        }

        public OsobaKontaktniType OsobaKontaktni
        {
            get
            {
                return this.osobaKontaktniField;
            }
            set
            {
                this.osobaKontaktniField = value;
            }
        }
    }
}
