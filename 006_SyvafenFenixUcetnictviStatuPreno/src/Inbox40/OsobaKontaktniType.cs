/*
 * Holds a contact person's name, e-mail and phone number as three wrapper objects that
 * XmlSerializer writes as elements in the StatementTypes namespace. Each wrapper is also reachable
 * as a plain string through a property marked XmlIgnore, so only the wrapper elements reach the
 * XML. Reading one of these string properties returns null while its wrapper is absent. Writing
 * one creates the wrapper first and then stores the string in it. The header subclasses fill an
 * instance through these string properties.
 */
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
using System;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [global::System.SerializableAttribute()]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class OsobaKontaktniType : IOsobaKontaktni
    {
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;

        private EmailType osobaKontaktniEmailField;

        private FaxTelefonCisloType osobaKontaktniTelefonField;

        /// <summary>
        /// Pass-through to OsobaKontaktniEmail.Value, kept out of the XML so the e-mail is not
        /// written twice.
        /// </summary>
        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string EmailValue
        {
            get
            {
                return this.OsobaKontaktniEmail?.Value;
            }
            set
            {
                // Assigning null still creates an empty EmailType whose Value is null, so the
                // element stays present instead of being removed.
                if (this.OsobaKontaktniEmail == null)
                {
                    this.OsobaKontaktniEmail = new EmailType();
                }

                this.OsobaKontaktniEmail.Value = value;
            }
        }

        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string JmenoValue
        {
            get
            {
                return this.OsobaKontaktniJmeno?.Value;
            }
            set
            {
                if (this.OsobaKontaktniJmeno == null)
                {
                    this.OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                }

                this.OsobaKontaktniJmeno.Value = value;
            }
        }

        [global::System.Xml.Serialization.XmlIgnoreAttribute()]
        public string TelefonValue
        {
            get
            {
                return this.OsobaKontaktniTelefon?.Value;
            }
            set
            {
                if (this.OsobaKontaktniTelefon == null)
                {
                    // Builds the wrapper with the value in one step and returns early. The end
                    // state matches the lazy pattern used for e-mail and name.
                    this.OsobaKontaktniTelefon = new FaxTelefonCisloType() { Value = value };
                    return;
                }

                this.OsobaKontaktniTelefon.Value = value;
            }
        }

        /// <summary>
        /// The XmlIgnore string properties read and write the same object this property holds, so
        /// replacing it here also changes what JmenoValue returns.
        /// </summary>
        public OsobaKontaktniJmenoType OsobaKontaktniJmeno
        {
            get
            {
                return this.osobaKontaktniJmenoField;
            }
            set
            {
                this.osobaKontaktniJmenoField = value;
            }
        }

        public EmailType OsobaKontaktniEmail
        {
            get
            {
                return this.osobaKontaktniEmailField;
            }
            set
            {
                this.osobaKontaktniEmailField = value;
            }
        }

        public FaxTelefonCisloType OsobaKontaktniTelefon
        {
            get
            {
                return this.osobaKontaktniTelefonField;
            }
            set
            {
                this.osobaKontaktniTelefonField = value;
            }
        }
    }
}
