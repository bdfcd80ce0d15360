using System;
using System.Xml.Serialization;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
using System.Xml.Serialization;

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
public class EnvelopeHeaderType {
    
    private MessageIdType transactionIdField;
    
    private MessageIdType referenceTransactionIdField;
    
    private DatumCasType dateTimeCreatedField;
    
    private SenderSubjectType senderField;
    
    private RecipientSubjectType recipientField;
    
    private AuthenticationType authenticationField;
    
    private SequenceType sequenceField;
    
    [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public MessageIdType TransactionId {
        get {
            return this.transactionIdField;
        }
        set {
            this.transactionIdField = value;
        }
    }

    [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public MessageIdType ReferenceTransactionId {
        get {
            return this.referenceTransactionIdField;
        }
        set {
            this.referenceTransactionIdField = value;
        }
    }
    
    public DatumCasType DateTimeCreated {
        get {
            return this.dateTimeCreatedField;
        }
        set {
            this.dateTimeCreatedField = value;
        }
    }
    
    public SenderSubjectType Sender {
        get {
            return this.senderField;
        }
        set {
            this.senderField = value;
        }
    }
    
    public RecipientSubjectType Recipient {
        get {
            return this.recipientField;
        }
        set {
            this.recipientField = value;
        }
    }
    
    public AuthenticationType Authentication {
        get {
            return this.authenticationField;
        }
        set {
            this.authenticationField = value;
        }
    }
    
    public SequenceType Sequence {
        get {
            return this.sequenceField;
        }
        set {
            this.sequenceField = value;
        }
    }
}
}
