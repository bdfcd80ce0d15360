namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class InboxType {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", typeof(SeznamZpravPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", typeof(SeznamZpravType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", typeof(ZpravaChybaType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", typeof(ZpravaPozadavekType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
}
