/*
 * Represents one knihaUmrti item: a knihaidentifikacetype header, a repeated zaznam list and a
 * knihaid attribute. It adds two helpers for building the item from COM or .NET code.
 * ZaznamFieldAdd appends records one at a time, and KnihaNewGuid returns GUID text. Nothing copies
 * that text into knihaid automatically.
 */
using System;

namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("DEE7B915-7B79-464F-824D-C34C6468E875", "CD6B9AC5-BF95-4B70-B764-7BE137857728", "7FE85C36-3479-47D8-8FBD-F838222E353D"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iknihaumrtitype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class knihaumrtitype : Interfaces.Iknihaumrtitype
    {

        private knihaidentifikacetype knihaIdentifikaceField;

        /// <summary>
        /// This is null until the first assignment or add. It is serialized as repeated zaznam
        /// elements with no wrapper element, and a null array produces no zaznam elements at all.
        /// </summary>
        private zaznamtype[] zaznamField;

        private string knihaidField;

        public knihaumrtitype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihaidentifikacetype knihaIdentifikace
        {
            get
            {
                return this.knihaIdentifikaceField;
            }
            set
            {
                this.knihaIdentifikaceField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("zaznam", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamtype[] zaznam
        {
            get
            {
                return this.zaznamField;
            }
            set
            {
                this.zaznamField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string knihaid
        {
            get
            {
                return this.knihaidField;
            }
            set
            {
                this.knihaidField = value;
            }
        }

        /// <summary>
        /// This method neither reads nor changes the object. If emptyGuid is false, it returns a
        /// new random GUID in the 36-character hyphenated form; if true, it returns Guid.Empty in
        /// the same form. knihaid changes only if the caller assigns the result to it.
        /// </summary>
        public string KnihaNewGuid(bool emptyGuid)
        {
            if (!emptyGuid)
            {
                return Guid.NewGuid().ToString();
            }
            else
            {
                return Guid.Empty.ToString();
            }
        }

        /// <summary>
        /// Appends by allocating an array one element longer and copying the old one. For example,
        /// with 3 records it allocates length 4, copies indexes 0 to 2, and puts the new record at
        /// 3, so n adds copy about n²/2 references. A null argument is stored as is. An array read
        /// earlier from zaznam keeps its old length and contents.
        /// </summary>
        public void ZaznamFieldAdd(zaznamtype zaznam)
        {
            if (this.zaznamField == null)
            {
                this.zaznamField = new zaznamtype[1];
                this.zaznamField[0] = zaznam;
            }
            else
            {
                int len = this.zaznamField.Length;
                zaznamtype[] arr = new zaznamtype[len + 1];
                Array.Copy(this.zaznamField, arr, len);
                arr[len] = zaznam;
                this.zaznamField = arr;
            }
        }

    }
}
