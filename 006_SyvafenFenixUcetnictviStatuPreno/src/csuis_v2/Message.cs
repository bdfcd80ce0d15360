using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
{
    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class MessageHeaderType
    {
        public MessageIdType1 MessageId { get; set; }

        public DatumCasType DateTimeCreated { get; set; }

        public DruhReportuType RecordType { get; set; }
    }

    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(TypeName = "MessageIdType", Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class MessageIdType1 : IdentifikatorType
    {
    }

    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class MessageType
    {
        public MessageHeaderType MessageHeader { get; set; }

        public MessageBodyType MessageBody { get; set; }

        public MessageFooterType MessageFooter { get; set; }

        [XmlAttribute(DataType = "ID")]
        public string ID { get; set; }
    }

    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class ZpravaChybaType
    {
        public TextType1 ChybaId { get; set; }

        public TextType1 ChybaText { get; set; }

        public TextType1 ChybaUrl { get; set; }
    }

    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class ZpravaPozadavekType
    {
        public MessageIdType ZpravaId { get; set; }
    }

}
