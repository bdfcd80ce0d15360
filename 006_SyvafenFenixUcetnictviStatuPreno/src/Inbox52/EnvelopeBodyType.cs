#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeBodyType {
        
        private object itemField;
        
        private string idField;
        
        [System.Xml.Serialization.XmlElementAttribute("VMonitor", typeof(VMonitorTyp), Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
        [System.Xml.Serialization.XmlElementAttribute("Message", typeof(MessageType), Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
        [System.Xml.Serialization.XmlElementAttribute("StavZpracovani", typeof(StavZpracovaniType), Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
        [System.Xml.Serialization.XmlElementAttribute("BinarniData", typeof(BinarniDataType1))]
        [System.Xml.Serialization.XmlElementAttribute("Inbox", typeof(InboxType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaTest", typeof(ZpravaTestType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", typeof(RisreZpravaType), Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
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

#pragma warning restore
