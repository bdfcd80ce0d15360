/*
 * Header variant that adds a contact person element. It overrides the base getter and setter so
 * callers holding the base type can read and write that person. SetOsobaKontaktni creates the
 * OsobaKontaktniType on first use and fills it through its string properties.
 */
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazKonsolidacniHlavickaType : VykazHlavickaType
    {
        private OsobaKontaktniType osobaKontaktniField;

        public override IOsobaKontaktni GetOsobaKontaktni()
        {
            return OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            // Creating the object first lets the three assignments below build their own wrappers.
            // Null arguments still leave empty wrappers.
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
