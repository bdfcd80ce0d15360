// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox54/Inbox54.EnvelopeTypes.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class EnvelopeBodyType {
        
        private object itemField;
        
        private string idField;
        
        /// <remarks/>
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
        
        /// <remarks/>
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

    // From Inbox56/Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class KRKPrehledType {
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private DatumXMLOmezenyRozsahType kontrolaDatumField;
        
        private StavKRKType kontrolaStavField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }
        
        /// <remarks/>
        public DatumXMLOmezenyRozsahType KontrolaDatum {
            get {
                return this.kontrolaDatumField;
            }
            set {
                this.kontrolaDatumField = value;
            }
        }
        
        /// <remarks/>
        public StavKRKType KontrolaStav {
            get {
                return this.kontrolaStavField;
            }
            set {
                this.kontrolaStavField = value;
            }
        }
    }

    // From Inbox54/Inbox54.EnvelopeTypes.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class PersonType {
        
        private TextType personNameField;
        
        private EmailType emailField;
        
        private PersonIdType personIdField;
        
        private UserNameType userNameField;
        
        private KodType certificateIdField;
        
        private FaxTelefonCisloType[] phoneNumberField;
        
        /// <remarks/>
        public TextType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
            }
        }
        
        /// <remarks/>
        public EmailType Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }
        
        /// <remarks/>
        public PersonIdType PersonId {
            get {
                return this.personIdField;
            }
            set {
                this.personIdField = value;
            }
        }
        
        /// <remarks/>
        public UserNameType UserName {
            get {
                return this.userNameField;
            }
            set {
                this.userNameField = value;
            }
        }
        
        /// <remarks/>
        public KodType CertificateId {
            get {
                return this.certificateIdField;
            }
            set {
                this.certificateIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PhoneNumber")]
        public FaxTelefonCisloType[] PhoneNumber {
            get {
                return this.phoneNumberField;
            }
            set {
                this.phoneNumberField = value;
            }
        }
    }

    // From Inbox56/References.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class PrehledZpracovaniOdpovedTypeRadek {
        
        private SubjektICOType icField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private DatumXMLOmezenyRozsahType vykazTerminField;
        
        private StavJednoduchyType vykazStavField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType VykazTermin {
            get {
                return this.vykazTerminField;
            }
            set {
                this.vykazTerminField = value;
            }
        }
        
        public StavJednoduchyType VykazStav {
            get {
                return this.vykazStavField;
            }
            set {
                this.vykazStavField = value;
            }
        }
    }

    // From Inbox54/Inbox54.EnvelopeTypes.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class RecipientSubjectType {
        
        private IdentifikatorType itemField;
        
        private SubjectUnitIdType subjectUnitIdField;
        
        private TextType subjectNameField;
        
        private ModuleType moduleField;
        
        private PersonType responsiblePersonField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("IC", typeof(SubjektICOType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SubjectId", typeof(SubjectIdType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonType ResponsiblePerson {
            get {
                return this.responsiblePersonField;
            }
            set {
                this.responsiblePersonField = value;
            }
        }
    }

    // From Inbox54/Inbox54.EnvelopeTypes.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class SenderSubjectType {
        
        private IdentifikatorType itemField;
        
        private SubjectUnitIdType subjectUnitIdField;
        
        private TextType subjectNameField;
        
        private ModuleType moduleField;
        
        private PersonType responsiblePersonField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("IC", typeof(SubjektICOType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SubjectId", typeof(SubjectIdType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonType ResponsiblePerson {
            get {
                return this.responsiblePersonField;
            }
            set {
                this.responsiblePersonField = value;
            }
        }
    }

    // From Inbox54/Inbox54.EnvelopeTypes.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class SequenceType {
        
        private MessageIdType1 sequenceIdField;
        
        private string partNumberField;
        
        private string partCountField;
        
        /// <remarks/>
        public MessageIdType1 SequenceId {
            get {
                return this.sequenceIdField;
            }
            set {
                this.sequenceIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PartNumber {
            get {
                return this.partNumberField;
            }
            set {
                this.partNumberField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PartCount {
            get {
                return this.partCountField;
            }
            set {
                this.partCountField = value;
            }
        }
    }

    // From Inbox56/References.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamPrirazenychUJOdpovedTypeUcetniJednotka {
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;
        
        private bool zodpovednaOsobaTypFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ZodpovednaOsobaTypType ZodpovednaOsobaTyp {
            get {
                return this.zodpovednaOsobaTypField;
            }
            set {
                this.zodpovednaOsobaTypField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ZodpovednaOsobaTypSpecified {
            get {
                return this.zodpovednaOsobaTypFieldSpecified;
            }
            set {
                this.zodpovednaOsobaTypFieldSpecified = value;
            }
        }
    }

    // From Inbox56/Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamVykazuOdpovedTypeRadek {
        
        private MessageIdType1 zpravaIdField;
        
        private MessageIdType1 transactionIdField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private PersonIdType zodpovednaOsobaField;
        
        private DatumCasType vykazDatumPrijetiField;
        
        private StavJednoduchyType vykazStavField;
        
        private StavIdType stavIdField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
        public MessageIdType1 ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
        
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
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType VykazDatumPrijeti {
            get {
                return this.vykazDatumPrijetiField;
            }
            set {
                this.vykazDatumPrijetiField = value;
            }
        }
        
        /// <remarks/>
        public StavJednoduchyType VykazStav {
            get {
                return this.vykazStavField;
            }
            set {
                this.vykazStavField = value;
            }
        }
        
        /// <remarks/>
        public StavIdType StavId {
            get {
                return this.stavIdField;
            }
            set {
                this.stavIdField = value;
            }
        }
    }

    // From Inbox56/Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamZOOdpovedTypeRadek {
        
        private PersonIdType zodpovednaOsobaField;
        
        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;
        
        private TextType zodpovednaOsobaJmenoField;
        
        private TextType poznamkaField;
        
        private DatumType platnostOdField;
        
        private DatumType platnostDoField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ZodpovednaOsobaTypType ZodpovednaOsobaTyp {
            get {
                return this.zodpovednaOsobaTypField;
            }
            set {
                this.zodpovednaOsobaTypField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType ZodpovednaOsobaJmeno {
            get {
                return this.zodpovednaOsobaJmenoField;
            }
            set {
                this.zodpovednaOsobaJmenoField = value;
            }
        }
        
        /// <remarks/>
        public TextType Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        /// <remarks/>
        public DatumType PlatnostOd {
            get {
                return this.platnostOdField;
            }
            set {
                this.platnostOdField = value;
            }
        }
        
        /// <remarks/>
        public DatumType PlatnostDo {
            get {
                return this.platnostDoField;
            }
            set {
                this.platnostDoField = value;
            }
        }
    }

    // From Inbox56/References.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class VMonitorTyp {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniOdpoved", typeof(PrehledZpracovaniOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniPozadavek", typeof(PrehledZpracovaniPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJOdpoved", typeof(SeznamPrirazenychUJOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJPozadavek", typeof(SeznamPrirazenychUJPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuOdpoved", typeof(SeznamVykazuOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuPozadavek", typeof(SeznamVykazuPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOOdpoved", typeof(SeznamZOOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOPozadavek", typeof(SeznamZOPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKOdpoved", typeof(StavKRKOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPozadavek", typeof(StavKRKPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledOdpoved", typeof(StavKRKPrehledOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledPozadavek", typeof(StavKRKPrehledPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavZpracovaniPozadavek", typeof(StavZpracovaniPozadavekType))]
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
