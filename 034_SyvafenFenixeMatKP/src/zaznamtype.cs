namespace Syvafen.Fenix.eMatKP
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("96C7A98E-5B72-49C7-BD7B-12051E0963AA", "29367310-2D01-4910-86C5-8755F767417D", "17857F3D-80BB-4E42-A19A-8F329E63648E")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izaznamtype))]
    public class zaznamtype : Interfaces.Izaznamtype
    {
        private zaznamidentifikacetype zaznamIdentifikaceField;

        private verzetype[] verzeField;

        private string zaznamidField;

        public zaznamtype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamidentifikacetype zaznamIdentifikace
        {
            get
            {
                return this.zaznamIdentifikaceField;
            }
            set
            {
                this.zaznamIdentifikaceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("verze", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public verzetype[] verze
        {
            get
            {
                return this.verzeField;
            }
            set
            {
                this.verzeField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zaznamid
        {
            get
            {
                return this.zaznamidField;
            }
            set
            {
                this.zaznamidField = value;
            }
        }

        // Přidá Verzi do interního pole
        public void VerzeFieldAdd(verzetype verze)
        {
            if (this.verzeField == null)
            {
                this.verzeField = new verzetype[1];
                this.verzeField[0] = verze;
            }
            else
            {
                int nofItems = this.verzeField.Length;
                verzetype[] newArray = new verzetype[nofItems + 1];
                System.Array.Copy(this.verzeField, newArray, nofItems);
                newArray[nofItems] = verze;
                this.verzeField = newArray;
            }
        }

        public string ZaznamNewGuid(bool emptyGuid)
        {
            if (emptyGuid == false)
                return System.Guid.NewGuid().ToString();
            else
            {
                return System.Guid.Empty.ToString();
            }
        }
    }
}
