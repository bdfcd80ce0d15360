namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageType {
        
        private MessageHeaderType messageHeaderField;
        
        private MessageBodyType messageBodyField;
        
        private MessageFooterType messageFooterField;
        
        private string idField;
        
        public MessageHeaderType MessageHeader {
            get {
                return this.messageHeaderField;
            }
            set {
                this.messageHeaderField = value;
            }
        }
        
        public MessageBodyType MessageBody {
            get {
                return this.messageBodyField;
            }
            set {
                this.messageBodyField = value;
            }
        }
        
        public MessageFooterType MessageFooter {
            get {
                return this.messageFooterField;
            }
            set {
                this.messageFooterField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="ID")]
        public string ID {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }
    }
}
