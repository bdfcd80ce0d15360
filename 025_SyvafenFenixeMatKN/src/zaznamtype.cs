namespace Syvafen.Fenix.eMatKN
{
    using System.Xml.Serialization;

    /// <summary>
    /// One record of the birth book: its identification, its versions and a "zaznamid" attribute
    /// (same shape as the record of the partnership and marriage books).
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("A986DBD7-0D19-41F6-8A08-63906BFC5A7E", "D4746D47-9BDF-4A52-B707-C9DEFAC0606F", "25B07B55-EBAB-44EB-9B56-FF1C758C8F27")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Izaznamtype))]
    public class zaznamtype : Syvafen.Fenix.eMatKN.Interfaces.Izaznamtype
    {
        private zaznamidentifikacetype zaznamIdentifikaceField;

        private verzetype[] verzeField;

        private string zaznamidField;

        public zaznamtype()
        {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamidentifikacetype zaznamIdentifikace
        {
            get { return this.zaznamIdentifikaceField; }
            set { this.zaznamIdentifikaceField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("verze", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public verzetype[] verze
        {
            get { return this.verzeField; }
            set { this.verzeField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zaznamid
        {
            get { return this.zaznamidField; }
            set { this.zaznamidField = value; }
        }

        /// <summary>
        /// Přidá verzi na konec pole verzí
        /// </summary>
        public void VerzeFieldAdd(verzetype verze)
        {
            if (this.verzeField == null)
            {
                this.verzeField = new verzetype[1];
                this.verzeField[0] = verze;
            }
            else
            {
                int length = this.verzeField.Length;
                verzetype[] newArray = new verzetype[length + 1];
                System.Array.Copy(this.verzeField, newArray, length);
                newArray[length] = verze;
                this.verzeField = newArray;
            }
        }

        public string ZaznamNewGuid(bool emptyGuid)
        {
            if (!emptyGuid) return System.Guid.NewGuid().ToString();

            return System.Guid.Empty.ToString();
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("636A27BC-5A9F-4CF3-B923-C15478AF0FC1", "4CADD1A1-349F-488C-BFC4-1763704D62A4", "180C6B95-E4F1-4C98-B71B-949E1C77E7CC")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Izaznamidentifikacetype))]
    public class zaznamidentifikacetype : Syvafen.Fenix.eMatKN.Interfaces.Izaznamidentifikacetype
    {
        private string cisloSvazkuField;

        private string rocnikField;

        private string listField;

        private string poradoveCisloField;

        public zaznamidentifikacetype()
        {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string cisloSvazku
        {
            get { return this.cisloSvazkuField; }
            set { this.cisloSvazkuField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string rocnik
        {
            get { return this.rocnikField; }
            set { this.rocnikField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string list
        {
            get { return this.listField; }
            set { this.listField = value; }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string poradoveCislo
        {
            get { return this.poradoveCisloField; }
            set { this.poradoveCisloField = value; }
        }
    }
}
