namespace Syvafen.Fenix.eMatKP
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("64A21FE8-3F03-420E-A57B-759872DF09C2", "27DEBA94-1DF3-4E11-9435-1CF83D390980", "982A3248-C73A-4C24-A05E-D0849F8D415D")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iverzetype))]
    public class verzetype : Interfaces.Iverzetype
    {
        private adresatype mistoUzavreniPartnerstviField;

        private kvalitaudajetype datumUzavreniPatnerstviField;

        private partner partner1Field;

        private rodicetype rodicePartnera1Field;

        private partner partner2Field;

        private rodicetype rodicePartnera2Field;

        private poznamkatype[] zaznamyAOpravyPredPodpisemField;

        private System.DateTime datumProvedeniZapisuField;

        private matrikartype matrikarField;

        private dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravyField;

        private string cisloVerzeField;

        public verzetype()
        {
        }

        [XmlElement(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public adresatype mistoUzavreniPartnerstvi
        {
            get
            {
                return this.mistoUzavreniPartnerstviField;
            }
            set
            {
                this.mistoUzavreniPartnerstviField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumUzavreniPatnerstvi
        {
            get
            {
                return this.datumUzavreniPatnerstviField;
            }
            set
            {
                this.datumUzavreniPatnerstviField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public partner partner1
        {
            get
            {
                return this.partner1Field;
            }
            set
            {
                this.partner1Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public rodicetype rodicePartnera1
        {
            get
            {
                return this.rodicePartnera1Field;
            }
            set
            {
                this.rodicePartnera1Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public partner partner2
        {
            get
            {
                return this.partner2Field;
            }
            set
            {
                this.partner2Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public rodicetype rodicePartnera2
        {
            get
            {
                return this.rodicePartnera2Field;
            }
            set
            {
                this.rodicePartnera2Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("zaznamyAOpravyPredPodpisem", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public poznamkatype[] zaznamyAOpravyPredPodpisem
        {
            get
            {
                return this.zaznamyAOpravyPredPodpisemField;
            }
            set
            {
                this.zaznamyAOpravyPredPodpisemField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType="date")]
        public System.DateTime datumProvedeniZapisu
        {
            get
            {
                return this.datumProvedeniZapisuField;
            }
            set
            {
                this.datumProvedeniZapisuField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar
        {
            get
            {
                return this.matrikarField;
            }
            set
            {
                this.matrikarField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("dodatecneZaznamyAOpravy", Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy
        {
            get
            {
                return this.dodatecneZaznamyAOpravyField;
            }
            set
            {
                this.dodatecneZaznamyAOpravyField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="integer")]
        public string cisloVerze
        {
            get
            {
                return this.cisloVerzeField;
            }
            set
            {
                this.cisloVerzeField = value;
            }
        }

        public void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka)
        {
            if (this.zaznamyAOpravyPredPodpisemField == null)
            {
                this.zaznamyAOpravyPredPodpisemField = new poznamkatype[1];
                this.zaznamyAOpravyPredPodpisemField[0] = poznamka;
            }
            else
            {
                int nofItems = this.zaznamyAOpravyPredPodpisemField.Length;
                poznamkatype[] newArray = new poznamkatype[nofItems + 1];
                System.Array.Copy(this.zaznamyAOpravyPredPodpisemField, newArray, nofItems);
                newArray[nofItems] = poznamka;
                this.zaznamyAOpravyPredPodpisemField = newArray;
            }
        }
        public void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy)
        {
            if (this.dodatecneZaznamyAOpravyField == null)
            {
                this.dodatecneZaznamyAOpravyField = new dodatecnezaznamyaopravytype[1];
                this.dodatecneZaznamyAOpravyField[0] = dodatecnezaznamy;
            }
            else
            {
                int nofItems = this.dodatecneZaznamyAOpravyField.Length;
                dodatecnezaznamyaopravytype[] newArray = new dodatecnezaznamyaopravytype[nofItems + 1];
                System.Array.Copy(this.dodatecneZaznamyAOpravyField, newArray, nofItems);
                newArray[nofItems] = dodatecnezaznamy;
                this.dodatecneZaznamyAOpravyField = newArray;
            }
        }
    }
}
