namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaPozadavekType {
        
        private MessageIdType zpravaIdField;

        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
    }
}
