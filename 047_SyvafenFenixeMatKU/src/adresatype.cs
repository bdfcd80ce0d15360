/*
 * Maps one XML element type for XmlSerializer and exposes it to COM clients, which can fill it
 * property by property. Thirteen child elements are kvalitaudajetype values, and adresniMistoRuian
 * is written as an attribute. Each accessor only stores or returns its backing field, with no
 * validation, defaults or cross-field rules, so any mix of nulls is accepted in memory. Null
 * output differs by member: celyText is dropped, while the other twelve elements are written as
 * nil. verzetype and zemrelytype use this class for several of their members.
 */
namespace Syvafen.Fenix.eMatKU
{
    /// <summary>
    /// ComClass fixes the COM class, interface and event identifiers that clients bind to, and
    /// ComDefaultInterface makes Interfaces.Iadresatype the interface COM sees first.
    /// DebuggerStepThrough makes the debugger step over these accessors.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("8513BE13-7CBB-4D9B-ABFA-55FC220E1E14", "BDF4929F-BF49-41ED-A19E-17701A45B46A", "7EC5F66D-3DCD-47D1-AAFA-97012898674B"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iadresatype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class adresatype : Interfaces.Iadresatype
    {

        /// <summary>
        /// Like every element field here, this stays null until a caller assigns it. Nothing in the
        /// class creates a kvalitaudajetype on demand.
        /// </summary>
        private kvalitaudajetype celyTextField;

        private kvalitaudajetype obecField;

        private kvalitaudajetype obvodPrahaField;

        private kvalitaudajetype castObceField;

        private kvalitaudajetype katastralniUzemiField;

        private kvalitaudajetype cisloPopisneNeboEvidencniField;

        private kvalitaudajetype uliceField;

        private kvalitaudajetype cisloOrientacniField;

        private kvalitaudajetype okresField;

        private kvalitaudajetype blizsiUrceniField;

        private kvalitaudajetype statField;

        private kvalitaudajetype wgsXField;

        private kvalitaudajetype wgsYField;

        private string adresniMistoRuianField;

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor to build instances while reading,
        /// and COM creation needs one too. It leaves every field null.
        /// </summary>
        public adresatype()
        {
        }

        /// <summary>
        /// Form Unqualified writes the child element without a namespace prefix. IsNullable is not
        /// set, so a null celyText is left out of the output rather than written as nil.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype celyText
        {
            get
            {
                return this.celyTextField;
            }
            set
            {
                this.celyTextField = value;
            }
        }

        /// <summary>
        /// IsNullable = true writes a null obec as an empty element marked xsi:nil="true", and such
        /// an element reads back as null. The elements that follow use the same rule.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype obec
        {
            get
            {
                return this.obecField;
            }
            set
            {
                this.obecField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype obvodPraha
        {
            get
            {
                return this.obvodPrahaField;
            }
            set
            {
                this.obvodPrahaField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype castObce
        {
            get
            {
                return this.castObceField;
            }
            set
            {
                this.castObceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype katastralniUzemi
        {
            get
            {
                return this.katastralniUzemiField;
            }
            set
            {
                this.katastralniUzemiField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype cisloPopisneNeboEvidencni
        {
            get
            {
                return this.cisloPopisneNeboEvidencniField;
            }
            set
            {
                this.cisloPopisneNeboEvidencniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype ulice
        {
            get
            {
                return this.uliceField;
            }
            set
            {
                this.uliceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype cisloOrientacni
        {
            get
            {
                return this.cisloOrientacniField;
            }
            set
            {
                this.cisloOrientacniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype okres
        {
            get
            {
                return this.okresField;
            }
            set
            {
                this.okresField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype blizsiUrceni
        {
            get
            {
                return this.blizsiUrceniField;
            }
            set
            {
                this.blizsiUrceniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype stat
        {
            get
            {
                return this.statField;
            }
            set
            {
                this.statField = value;
            }
        }

        /// <summary>
        /// wgsX and wgsY are separate kvalitaudajetype values. Their text stays a string here, with
        /// no numeric parsing or range check.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype wgsX
        {
            get
            {
                return this.wgsXField;
            }
            set
            {
                this.wgsXField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype wgsY
        {
            get
            {
                return this.wgsYField;
            }
            set
            {
                this.wgsYField = value;
            }
        }

        /// <summary>
        /// This is written as an attribute of the element, and a null string leaves the attribute
        /// out entirely. The value is passed through as text with no format check.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string adresniMistoRuian
        {
            get
            {
                return this.adresniMistoRuianField;
            }
            set
            {
                this.adresniMistoRuianField = value;
            }
        }
    }
}
