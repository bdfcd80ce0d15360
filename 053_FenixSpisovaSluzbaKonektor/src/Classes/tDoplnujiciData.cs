namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("0356cf0e-32bd-47f5-9b5c-75105a9ed5d6")]
    [Microsoft.VisualBasic.ComClass("AA624F4B-7730-4BB5-998D-518684487D42", 
        "58BB6278-C2C3-4198-9E24-7ADEA440CF7C", "483ABA87-6D7A-4EEA-82B9-D62EDBB7D2D8")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItDoplnujiciData))]
    public class tDoplnujiciData : Interfaces.ItDoplnujiciData {
        private System.Xml.XmlElement[] anyField;

        [System.Xml.Serialization.XmlAnyElementAttribute()]
        public System.Xml.XmlElement[] Any {
            get {
                return this.anyField;
            }
            set {
                this.anyField = value;
            }
        }
    }
}
