namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamVykazuOdpovedTypeRadek
    {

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
        public MessageIdType1 ZpravaId
        {
            get
            {
                return this.zpravaIdField;
            }
            set
            {
                this.zpravaIdField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 TransactionId
        {
            get
            {
                return this.transactionIdField;
            }
            set
            {
                this.transactionIdField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType TypDatoveZpravy
        {
            get
            {
                return this.typDatoveZpravyField;
            }
            set
            {
                this.typDatoveZpravyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC
        {
            get
            {
                return this.icField;
            }
            set
            {
                this.icField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev
        {
            get
            {
                return this.ucetniJednotkaNazevField;
            }
            set
            {
                this.ucetniJednotkaNazevField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba
        {
            get
            {
                return this.zodpovednaOsobaField;
            }
            set
            {
                this.zodpovednaOsobaField = value;
            }
        }

        /// <remarks/>
        public DatumCasType VykazDatumPrijeti
        {
            get
            {
                return this.vykazDatumPrijetiField;
            }
            set
            {
                this.vykazDatumPrijetiField = value;
            }
        }

        /// <remarks/>
        public StavJednoduchyType VykazStav
        {
            get
            {
                return this.vykazStavField;
            }
            set
            {
                this.vykazStavField = value;
            }
        }

        /// <remarks/>
        public StavIdType StavId
        {
            get
            {
                return this.stavIdField;
            }
            set
            {
                this.stavIdField = value;
            }
        }
    }
}
