/*
 * Models the zemrely element of verzetype using eight kvalitaudajetype values and two adresatype
 * values, mistoNarozeni and mistoTrvalehoPobytu. Its accessors only store references for
 * XmlSerializer and COM clients. When null, jmenoAJmena, rodnePrijmeni, rodneCislo and
 * statniObcanstvi are written as nil elements, and the other six members are omitted.
 */
namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("7AA486CD-4B36-486C-B425-9D7B9EFF7064", "1A4B70F0-8C7C-4888-B140-664454209700", "314C17A2-16EE-48B0-8360-908FD8CD1048"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izemrelytype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class zemrelytype : Interfaces.Izemrelytype
    {

        /// <summary>
        /// This backing field, like all the others, is null until assigned, and nothing validates
        /// or fills it.
        /// </summary>
        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        /// <summary>
        /// Because this is a kvalitaudajetype, the text is stored exactly as given. The class does
        /// not parse it as a date or check its range.
        /// </summary>
        private kvalitaudajetype datumNarozeniField;

        /// <summary>
        /// This uses the same adresatype as verzetype.mistoUmrti. If one instance is assigned to
        /// several properties, the serializer writes a full copy in each place, because it does not
        /// track shared references.
        /// </summary>
        private adresatype mistoNarozeniField;

        private kvalitaudajetype osobniStavField;

        private kvalitaudajetype rodneCisloField;

        private kvalitaudajetype pohlaviField;

        private kvalitaudajetype statniObcanstviField;

        private adresatype mistoTrvalehoPobytuField;

        /// <summary>
        /// XmlSerializer and COM both create objects through this public parameterless constructor.
        /// </summary>
        public zemrelytype()
        {
        }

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

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumNarozeni
        {
            get
            {
                return this.datumNarozeniField;
            }
            set
            {
                this.datumNarozeniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public adresatype mistoNarozeni
        {
            get
            {
                return this.mistoNarozeniField;
            }
            set
            {
                this.mistoNarozeniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype osobniStav
        {
            get
            {
                return this.osobniStavField;
            }
            set
            {
                this.osobniStavField = value;
            }
        }

        /// <summary>
        /// IsNullable = true makes a null rodneCislo come out as an explicit nil element rather
        /// than being dropped.
        /// </summary>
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

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype pohlavi
        {
            get
            {
                return this.pohlaviField;
            }
            set
            {
                this.pohlaviField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public kvalitaudajetype statniObcanstvi
        {
            get
            {
                return this.statniObcanstviField;
            }
            set
            {
                this.statniObcanstviField = value;
            }
        }

        /// <summary>
        /// This is not nullable, so a null mistoTrvalehoPobytu omits the element entirely.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public adresatype mistoTrvalehoPobytu
        {
            get
            {
                return this.mistoTrvalehoPobytuField;
            }
            set
            {
                this.mistoTrvalehoPobytuField = value;
            }
        }
    }
}
