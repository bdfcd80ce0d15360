namespace Syvafen.Fenix.eMatKN {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("61959E05-D7D9-4900-A8FC-2AFF55FBC117", "CB3C5BF8-2A80-4EAE-A139-1EB9A66590E4", "80EDE9DA-9A12-49CE-82B4-4180667644F7")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Imatrikartype))]
    public class matrikartype: Syvafen.Fenix.eMatKN.Interfaces.Imatrikartype {

        private kvalitaudajetype jmenoAJmenaField;

        private kvalitaudajetype prijmeniField;

        private kvalitaudajetype identifikacniCisloUrednikaField;

        public matrikartype()
        {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype jmenoAJmena {
            get {
                return this.jmenoAJmenaField;
            }
            set {
                this.jmenoAJmenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public kvalitaudajetype identifikacniCisloUrednika {
            get {
                return this.identifikacniCisloUrednikaField;
            }
            set {
                this.identifikacniCisloUrednikaField = value;
            }
        }
    }
}
