namespace Syvafen.Fenix.eMatKN
{

    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("4DF4859B-D813-4535-BDAE-8C6ED1D75860", "5727C125-BA2C-4AEF-8CD2-243B6451A4F0", "845E0F32-ECF3-4BFA-A6C4-697A1C16EEA5")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Iadresatype))]
    public class adresatype : Syvafen.Fenix.eMatKN.Interfaces.Iadresatype
    {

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

        public adresatype()
        {
        }

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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

        /// <remarks/>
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
