/*
 * Holds four kvalitaudajetype values for verzetype.zijiciManzelNeboPartner. All four are declared
 * nullable, so each null one is written as an explicit nil element instead of being dropped. The
 * class adds nothing beyond field storage for XmlSerializer and COM clients.
 */
namespace Syvafen.Fenix.eMatKU
{
    /// <summary>
    /// COM clients bind to the fixed identifiers in ComClass and use
    /// Interfaces.Izijicimanzelnebopartnertype as the default interface.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("A116DFDA-F84C-4C8C-BCDB-04C3B4695CA8", "7CCC6121-5A25-469F-8219-690C40BA00AF", "E0CD1C68-3760-461B-ABF6-B3B205AA9554"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izijicimanzelnebopartnertype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class zijicimanzelnebopartnertype : Interfaces.Izijicimanzelnebopartnertype
    {

        /// <summary>
        /// This is null until set, and the class never creates a kvalitaudajetype itself.
        /// </summary>
        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype rodneCisloField;

        /// <summary>
        /// A public parameterless constructor is required for XmlSerializer reads and COM creation.
        /// It leaves all four fields null.
        /// </summary>
        public zijicimanzelnebopartnertype()
        {
        }

        /// <summary>
        /// A null value here still produces a jmenoAJmena element with xsi:nil="true", which reads
        /// back as null.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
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

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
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

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodnePrijmeni
        {
            get
            {
                return this.rodnePrijmeniField;
            }
            set
            {
                this.rodnePrijmeniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype rodneCislo
        {
            get
            {
                return this.rodneCisloField;
            }
            set
            {
                this.rodneCisloField = value;
            }
        }
    }
}
