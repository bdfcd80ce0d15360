namespace Syvafen.Fenix.eMatKP
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("BBD36DCB-2550-432D-9FA1-C71F1673B46A", "EFA9F37E-2B61-4CD7-9BB6-E4358273A9CC", "ABCE98F2-ACF2-414C-894C-42FB72DBE7D5")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Izaznamidentifikacetype))]
    public class zaznamidentifikacetype : Interfaces.Izaznamidentifikacetype
    {
        private string cisloSvazkuField;

        private string rocnikField;

        private string listField;

        private string poradoveCisloField;

        public zaznamidentifikacetype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string cisloSvazku
        {
            get
            {
                return this.cisloSvazkuField;
            }
            set
            {
                this.cisloSvazkuField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string rocnik
        {
            get
            {
                return this.rocnikField;
            }
            set
            {
                this.rocnikField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string list
        {
            get
            {
                return this.listField;
            }
            set
            {
                this.listField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string poradoveCislo
        {
            get
            {
                return this.poradoveCisloField;
            }
            set
            {
                this.poradoveCisloField = value;
            }
        }
    }
}
