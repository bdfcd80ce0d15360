// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox49/DobrovolnySvazekObciClenType.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public class DobrovolnySvazekObciClenType {
        private SubjektICOType clenICField;
        private PodilProcentoType clenPodilField;

        public SubjektICOType ClenIC {
            get {
                return this.clenICField;
            }
            set {
                this.clenICField = value;
            }
        }

        public PodilProcentoType ClenPodil {
            get {
                return this.clenPodilField;
            }
            set {
                this.clenPodilField = value;
            }
        }
    }

    // From Inbox52/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeHeaderType {
        
        private MessageIdType1 transactionIdField;
        
        private MessageIdType1 referenceTransactionIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private SenderSubjectType senderField;
        
        private RecipientSubjectType recipientField;
        
        private AuthenticationType authenticationField;
        
        private SequenceType sequenceField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 TransactionId {
            get {
                return this.transactionIdField;
            }
            set {
                this.transactionIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 ReferenceTransactionId {
            get {
                return this.referenceTransactionIdField;
            }
            set {
                this.referenceTransactionIdField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        /// <remarks/>
        public SenderSubjectType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        /// <remarks/>
        public RecipientSubjectType Recipient {
            get {
                return this.recipientField;
            }
            set {
                this.recipientField = value;
            }
        }
        
        /// <remarks/>
        public AuthenticationType Authentication {
            get {
                return this.authenticationField;
            }
            set {
                this.authenticationField = value;
            }
        }
        
        /// <remarks/>
        public SequenceType Sequence {
            get {
                return this.sequenceField;
            }
            set {
                this.sequenceField = value;
            }
        }
    }

    // From Inbox56/UcetnictviStatuPrenosy_Prilohy.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
    public partial class MajetekDisponibilniSoupis {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private MajetekDisponibilniSoupisVykazRadek[] vykazRadekField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute()]
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("VykazRadek")]
        public MajetekDisponibilniSoupisVykazRadek[] VykazRadek {
            get {
                return this.vykazRadekField;
            }
            set {
                this.vykazRadekField = value;
            }
        }
    }

    // From vMon/MessageType.cs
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

    // From vMon/Rozvaha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
    public partial class Rozvaha {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekAktivaType[] aktivaField;
        
        private RadekPasivaType[] pasivaField;
        
        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekAktivaType[] Aktiva {
            get {
                return this.aktivaField;
            }
            set {
                this.aktivaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekPasivaType[] Pasiva {
            get {
                return this.pasivaField;
            }
            set {
                this.pasivaField = value;
            }
        }
    }

    // From vMon/SchvalovaniUZ.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZ {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private SchvalovaniUZVykaz vykazField;
        
        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykaz Vykaz {
            get {
                return this.vykazField;
            }
            set {
                this.vykazField = value;
            }
        }
    }
}
