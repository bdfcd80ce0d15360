namespace Syvafen.Fenix.eMatKN
{

    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("3B16E341-CAC1-4F80-8C5F-649568BC694C", "18F2B313-F929-42D7-BBE8-DDE3B9BA532F", "E4D169A4-1559-4D44-9A34-5BB5EFBFD210")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Irodictype))]
    public class rodictype : Syvafen.Fenix.eMatKN.Interfaces.Irodictype
    {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype rodnePrijmeniField;

        private kvalitaudajetype datumNarozeniField;

        private kvalitaudajetype rodneCisloField;

        private adresatype mistoNarozeniField;

        private adresatype mistoTrvalehoPobytuField;

        private kvalitaudajetype statniObcanstviField;

        public rodictype()
        {
        }

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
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

        /// <remarks/>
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

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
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

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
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

        /// <remarks/>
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
    }
}
