/*
 * Groups three kvalitaudajetype values as the matrikar element used by verzetype and
 * dodatecnezaznamyaopravytype. The class is mapped for XmlSerializer and exposed to COM, and its
 * accessors only store and return fields.
 */
namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("1F083C46-28A8-483F-BF72-E0B65C607C81", "364F250F-9406-43A1-BB4E-F5FBA430D231", "E18CED5C-C936-42DE-BA29-4DF0053D96ED"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Imatrikartype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class matrikartype : Interfaces.Imatrikartype
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype identifikacniCisloUrednikaField;

        /// <summary>
        /// A public parameterless constructor is needed for XmlSerializer reads and COM creation.
        /// All three fields start as null.
        /// </summary>
        public matrikartype()
        {
        }

        /// <summary>
        /// jmenoAJmena and prijmeni are not nullable, so a null value drops the element from the
        /// output.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype jmenoAJmena
        {
            get
            {
                return this.jmenoAJmenaField;
            }
            set
            {
                this.jmenoAJmenaField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni
        {
            get
            {
                return this.prijmeniField;
            }
            set
            {
                this.prijmeniField = value;
            }
        }

        /// <summary>
        /// This is the one nullable member of the class, so when null it is still written as an
        /// element with xsi:nil="true".
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype identifikacniCisloUrednika
        {
            get
            {
                return this.identifikacniCisloUrednikaField;
            }
            set
            {
                this.identifikacniCisloUrednikaField = value;
            }
        }
    }
}
