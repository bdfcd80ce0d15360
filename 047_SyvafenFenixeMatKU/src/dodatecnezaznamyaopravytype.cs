/*
 * Holds one item of verzetype.dodatecneZaznamyAOpravy for XmlSerializer and COM clients: a
 * kvalitaudajetype text, a DateTime, a matrikartype, and two attributes. The accessors only store
 * and return fields. Because datum and poznamka are value types, both are always written, even if
 * they were never assigned.
 */
namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("D093D22C-91FF-44D8-B495-719BD8B1DCD8", "88374F69-2BD4-4CAD-8A17-48495C2893DA", "735D76AF-5045-425E-AC48-5093117B39A1"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Idodatecnezaznamyaopravytype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class dodatecnezaznamyaopravytype : Interfaces.Idodatecnezaznamyaopravytype
    {

        private kvalitaudajetype textField;

        /// <summary>
        /// This defaults to DateTime.MinValue when unset. datum has no DataType, so it is written
        /// as a full xsd dateTime with the time part, unlike verzetype.datumProvedeniZapisu, which
        /// keeps only the date.
        /// </summary>
        private System.DateTime datumField;

        private matrikartype matrikarField;

        /// <summary>
        /// This bool attribute has no Specified companion, so poznamka="false" is written whenever
        /// it was not set to true.
        /// </summary>
        private bool poznamkaField;

        private string poradoveCisloField;

        /// <summary>
        /// XmlSerializer and COM both need this public parameterless constructor. The reference
        /// fields start as null.
        /// </summary>
        public dodatecnezaznamyaopravytype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype text
        {
            get
            {
                return this.textField;
            }
            set
            {
                this.textField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public System.DateTime datum
        {
            get
            {
                return this.datumField;
            }
            set
            {
                this.datumField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar
        {
            get
            {
                return this.matrikarField;
            }
            set
            {
                this.matrikarField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka
        {
            get
            {
                return this.poznamkaField;
            }
            set
            {
                this.poznamkaField = value;
            }
        }

        /// <summary>
        /// The XML type is integer, but the value is kept and passed through as a string, so its
        /// digits are whatever the caller assigned. A null value omits the attribute.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "integer")]
        public string poradoveCislo
        {
            get
            {
                return this.poradoveCisloField;
            }
            set
            {
                this.poradoveCisloField = value;
            }
        }
    }
}
