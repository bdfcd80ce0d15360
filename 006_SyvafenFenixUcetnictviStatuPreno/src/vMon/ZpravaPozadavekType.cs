namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaPozadavekType {
        
        private MessageIdType1 zpravaIdField;
        
        public MessageIdType1 ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
    }
}
