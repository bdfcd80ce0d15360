namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PozadavekType
    {

        private TransactionIdType refIdPrenosuField;

        private DruhReportuType typVykazuField;

        private DatumXMLOmezenyRozsahType vykazDatumField;

        private TextType pozadavekTextField;

        /// <remarks/>
        public TransactionIdType RefIdPrenosu
        {
            get
            {
                return this.refIdPrenosuField;
            }
            set
            {
                this.refIdPrenosuField = value;
            }
        }

        /// <remarks/>
        public DruhReportuType TypVykazu
        {
            get
            {
                return this.typVykazuField;
            }
            set
            {
                this.typVykazuField = value;
            }
        }

        /// <remarks/>
        public DatumXMLOmezenyRozsahType VykazDatum
        {
            get
            {
                return this.vykazDatumField;
            }
            set
            {
                this.vykazDatumField = value;
            }
        }

        /// <remarks/>
        public TextType PozadavekText
        {
            get
            {
                return this.pozadavekTextField;
            }
            set
            {
                this.pozadavekTextField = value;
            }
        }
    }
}
