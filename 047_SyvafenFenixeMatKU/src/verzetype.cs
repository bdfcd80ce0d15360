/*
 * Holds one version element for XmlSerializer and COM clients. It contains an adresatype, a
 * kvalitaudajetype datumUmrti, a zemrelytype, an optional zijicimanzelnebopartnertype, two
 * repeated lists, a DateTime, a matrikartype and a cisloVerze attribute. The accessors only store
 * references. The two Add helpers grow the list arrays one item at a time, so COM callers do not
 * have to build arrays themselves. datumUmrti stays text, while datumProvedeniZapisu is a
 * DateTime.
 */
using System;

namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("EC9E99AD-1398-42E6-B730-6F0D7AC1A2CB", "2C931DB0-C85B-4A36-BEB0-AE4224BF7728", "80DCD90C-0552-461E-84FC-02176690F692"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iverzetype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class verzetype : Interfaces.Iverzetype
    {

        private adresatype mistoUmrtiField;

        private kvalitaudajetype datumUmrtiField;

        private zemrelytype zemrelyField;

        private zijicimanzelnebopartnertype zijiciManzelNeboPartnerField;

        /// <summary>
        /// This is null until assigned or first added to. It is written as repeated
        /// zaznamyAOpravyPredPodpisem elements without a wrapper, and a null array writes none.
        /// </summary>
        private poznamkatype[] zaznamyAOpravyPredPodpisemField;

        /// <summary>
        /// As a value type, this defaults to DateTime.MinValue and is always written.
        /// </summary>
        private System.DateTime datumProvedeniZapisuField;

        private matrikartype matrikarField;

        /// <summary>
        /// This is null until assigned or first added to. It is written as repeated
        /// dodatecneZaznamyAOpravy elements without a wrapper.
        /// </summary>
        private dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravyField;

        private string cisloVerzeField;

        /// <summary>
        /// This is required by XmlSerializer and COM. Every reference field and both arrays start
        /// as null.
        /// </summary>
        public verzetype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public adresatype mistoUmrti
        {
            get
            {
                return this.mistoUmrtiField;
            }
            set
            {
                this.mistoUmrtiField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype datumUmrti
        {
            get
            {
                return this.datumUmrtiField;
            }
            set
            {
                this.datumUmrtiField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zemrelytype zemrely
        {
            get
            {
                return this.zemrelyField;
            }
            set
            {
                this.zemrelyField = value;
            }
        }

        /// <summary>
        /// With IsNullable = true, a null zijiciManzelNeboPartner is written as a nil element
        /// rather than omitted.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public zijicimanzelnebopartnertype zijiciManzelNeboPartner
        {
            get
            {
                return this.zijiciManzelNeboPartnerField;
            }
            set
            {
                this.zijiciManzelNeboPartnerField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("zaznamyAOpravyPredPodpisem", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public poznamkatype[] zaznamyAOpravyPredPodpisem
        {
            get
            {
                return this.zaznamyAOpravyPredPodpisemField;
            }
            set
            {
                this.zaznamyAOpravyPredPodpisemField = value;
            }
        }

        /// <summary>
        /// DataType date writes only the calendar date. For example, a value holding 14:30 is
        /// written with just its year, month and day, and it reads back at midnight.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "date")]
        public System.DateTime datumProvedeniZapisu
        {
            get
            {
                return this.datumProvedeniZapisuField;
            }
            set
            {
                this.datumProvedeniZapisuField = value;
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

        /// <summary>
        /// For an array, IsNullable = true applies to its items. A null entry in the array is
        /// written as a nil dodatecneZaznamyAOpravy element.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("dodatecneZaznamyAOpravy", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy
        {
            get
            {
                return this.dodatecneZaznamyAOpravyField;
            }
            set
            {
                this.dodatecneZaznamyAOpravyField = value;
            }
        }

        /// <summary>
        /// The XML type is integer, but the value is held and passed through as a string. A null
        /// value omits the attribute.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "integer")]
        public string cisloVerze
        {
            get
            {
                return this.cisloVerzeField;
            }
            set
            {
                this.cisloVerzeField = value;
            }
        }

        /// <summary>
        /// Follows the same pattern as DodatecneZaznamyAOpravyFieldAdd. A null field becomes a
        /// one-element array. Otherwise an array of length 2 is replaced by a copy of length 3 with
        /// the new item at index 2. An empty array of length 0 also takes the copy branch and ends
        /// with length 1.
        /// </summary>
        public void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka)
        {
            if (this.zaznamyAOpravyPredPodpisemField == null)
            {
                this.zaznamyAOpravyPredPodpisemField = new poznamkatype[1];
                this.zaznamyAOpravyPredPodpisemField[0] = poznamka;
            }
            else
            {
                int len = this.zaznamyAOpravyPredPodpisemField.Length;
                poznamkatype[] arr = new poznamkatype[len + 1];
                Array.Copy(this.zaznamyAOpravyPredPodpisemField, arr, len);
                arr[len] = poznamka;
                this.zaznamyAOpravyPredPodpisemField = arr;
            }
        }

        /// <summary>
        /// Each call allocates a new array and copies the old items, so any reference obtained
        /// earlier from dodatecneZaznamyAOpravy does not see the added item. A null argument is
        /// appended like any other item and is later written as a nil element.
        /// </summary>
        public void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy)
        {
            if (this.dodatecneZaznamyAOpravyField == null)
            {
                this.dodatecneZaznamyAOpravyField = new dodatecnezaznamyaopravytype[1];
                this.dodatecneZaznamyAOpravyField[0] = dodatecnezaznamy;
            }
            else
            {
                int len = this.dodatecneZaznamyAOpravyField.Length;
                dodatecnezaznamyaopravytype[] arr = new dodatecnezaznamyaopravytype[len + 1];
                Array.Copy(this.dodatecneZaznamyAOpravyField, arr, len);
                arr[len] = dodatecnezaznamy;
                this.dodatecneZaznamyAOpravyField = arr;
            }
        }
    }
}
