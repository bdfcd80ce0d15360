using Fenix.SpisovaSluzba.Konektor.Interfaces;
using System;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://isds.czechpoint.cz/v20")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("4b7d89be-eb71-4421-a1b8-2b74d2034e87")]
    [Microsoft.VisualBasic.ComClassAttribute("C8C7E65D-6B12-43E3-814B-653997586F0F", "67E21D61-623D-4373-91FB-2B96D761D2B8", "EA586631-527D-426C-8CE3-5915D6772F56")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(ItFile))]
    public class tFile : ItFile
    {
        private object itemField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("dmEncodedContent", typeof(byte[]), DataType = "base64Binary")]
        [System.Xml.Serialization.XmlElementAttribute("dmXMLContent", typeof(System.Xml.XmlElement))]
        public object Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }
    }
}
