namespace Syvafen.Fenix.eMatKN
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("6BA8D2BF-EBC7-4664-A4F7-1EEA0E319661", "A8A81264-65E7-4582-8034-7B6563E8E2A7", "16A566F3-B737-4B06-AE01-17516502A5FA")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Ikvalitaudajetype))]
    [System.Xml.Serialization.XmlInclude(typeof(poznamkatype))]
    public class kvalitaudajetype : Syvafen.Fenix.eMatKN.Interfaces.Ikvalitaudajetype
    {

        private bool platnostField;

        private bool vecnostField;

        private string valueField;

        public kvalitaudajetype() { }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool platnost
        {
            get
            {
                return this.platnostField;
            }
            set
            {
                this.platnostField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool vecnost
        {
            get
            {
                return this.vecnostField;
            }
            set
            {
                this.vecnostField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }


    }
}
