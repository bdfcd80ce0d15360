using Syvafen.Fenix.SpisovaSluzba.Konektor.Interfaces;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("c54f2ea4-749c-4805-8a64-24842af31515")]
    [Microsoft.VisualBasic.ComClassAttribute("D9F9400C-AA59-4A54-9F2C-16B7D691FF27", "BC5FFA89-336F-41D6-A20C-71255495AC9D", "E8105598-F46E-4F62-AD97-5B25F9E5C4B6")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(ItAutorizace))]
    public class tAutorizace : ItAutorizace
    {
        private string provedlKdoField;
        private System.DateTime provedlKdyField;

        public tAutorizace() 
        {
            this.provedlKdo = "";
        }
        /// <remarks/>
        public string provedlKdo
        {
            get
            {
                return this.provedlKdoField;
            }
            set
            {
                this.provedlKdoField = value;
            }
        }

        /// <remarks/>
        public System.DateTime provedlKdy
        {
            get
            {
                return this.provedlKdyField;
            }
            set
            {
                this.provedlKdyField = value;
            }
        }
    }
}
