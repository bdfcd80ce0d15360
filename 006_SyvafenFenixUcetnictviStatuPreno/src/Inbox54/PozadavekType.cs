using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class PozadavekType
    {
        private TransactionIdType refIdPrenosuField;

        private DruhReportuType typVykazuField;

        private DatumXMLOmezenyRozsahType vykazDatumField;

        private TextType pozadavekTextField;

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
