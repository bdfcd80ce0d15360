using System;

namespace Syvafen.Fenix.eMatKU
{
    /// <summary>
    /// One death record: its identification, its versions and a "zaznamid" attribute (same shape
    /// as the record of the partnership and marriage books).
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("92B8856E-CAD3-4356-9451-7353828998DC", "3FA27E62-1EEE-4C57-AF06-3CF2ACB2588E", "E50E732D-472C-48DB-8B45-E64BB4622705"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izaznamtype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class zaznamtype : Interfaces.Izaznamtype
    {

        private zaznamidentifikacetype zaznamIdentifikaceField;

        private verzetype[] verzeField;

        private string zaznamidField;

        public zaznamtype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamidentifikacetype zaznamIdentifikace
        {
            get { return this.zaznamIdentifikaceField; }
            set { this.zaznamIdentifikaceField = value; }
        }

        [System.Xml.Serialization.XmlElementAttribute("verze", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public verzetype[] verze
        {
            get { return this.verzeField; }
            set { this.verzeField = value; }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zaznamid
        {
            get { return this.zaznamidField; }
            set { this.zaznamidField = value; }
        }

        public void VerzeFieldAdd(verzetype verze)
        {
            if (this.verzeField == null)
            {
                this.verzeField = new verzetype[1];
                this.verzeField[0] = verze;
            }
            else
            {
                int len = this.verzeField.Length;
                verzetype[] arr = new verzetype[len + 1];
                Array.Copy(this.verzeField, arr, len);
                arr[len] = verze;
                this.verzeField = arr;
            }
        }

        public string ZaznamNewGuid(bool emptyGuid)
        {
            if (!emptyGuid)
            {
                return Guid.NewGuid().ToString();
            }
            else
            {
                return Guid.Empty.ToString();
            }
        }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("AF254F51-08A7-4724-8C42-04A2A1AEE06F", "13DE3859-FAFF-41EA-9C3E-65B8FAF10605", "ED3DC629-65C4-49CC-A73C-0DC8D9D749CB"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izaznamidentifikacetype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class zaznamidentifikacetype : Interfaces.Izaznamidentifikacetype
    {

        private string cisloSvazkuField;

        private string rocnikField;

        private string listField;

        private string poradoveCisloField;

        public zaznamidentifikacetype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string cisloSvazku
        {
            get { return this.cisloSvazkuField; }
            set { this.cisloSvazkuField = value; }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string rocnik
        {
            get { return this.rocnikField; }
            set { this.rocnikField = value; }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string list
        {
            get { return this.listField; }
            set { this.listField = value; }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string poradoveCislo
        {
            get { return this.poradoveCisloField; }
            set { this.poradoveCisloField = value; }
        }
    }
}
