#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("8C3A7F79-6E5C-4C06-BD39-16B71677A392", "3187FFA1-9DD0-4C9F-8118-CA87821D429D", "BD62272B-4151-4C31-9C51-88FE83188233")]
    [System.Runtime.InteropServices.Guid("5a160192-3424-4b4a-8d6f-03f19181c828")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItSkartacniRezim))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tSkartacniRezim : Interfaces.ItSkartacniRezim {

        private object[] itemsField;

        [System.Xml.Serialization.XmlElementAttribute("Identifikator", typeof(tIdentifikator))]
        [System.Xml.Serialization.XmlElementAttribute("SkartacniLhuta", typeof(ushort))]
        [System.Xml.Serialization.XmlElementAttribute("SkartacniZnak", typeof(tSkartacniRezimSkartacniZnak))]
        [System.Xml.Serialization.XmlElementAttribute("SpousteciUdalost", typeof(string))]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
            }
        }
    }
}

#pragma warning restore 1591
