/*
 * Root of the written document: XmlRoot names the top element knihyUmrti, with no namespace. It
 * contains repeated knihaUmrti items and a matricniuradid attribute. Callers fill the object,
 * append items with KnihaUmrtiFieldAdd, then call SerializeToXml. That method writes the whole
 * object graph reachable from this instance to one file and reports failure through a bool and a
 * message rather than by throwing.
 */
using System;
using System.IO;
using System.Xml.Serialization;

namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("536069B7-4EAF-4F5E-9A95-7ECB64B02D93", "617A2548-FCB2-47F9-9F71-228FC7660F22", "70215636-DE38-4AAF-A240-039585805D50"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iknihyumrtitype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code"), System.Xml.Serialization.XmlRootAttribute("knihyUmrti", Namespace = "", IsNullable = false)]
    public class knihyumrtitype : Interfaces.Iknihyumrtitype
    {

        /// <summary>
        /// This is null until assigned or first added to. It is written as repeated knihaUmrti
        /// elements with no wrapper, and a null array writes none.
        /// </summary>
        private knihaumrtitype[] knihaUmrtiField;

        private string matricniuradidField;

        public knihyumrtitype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute("knihaUmrti", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihaumrtitype[] knihaUmrti
        {
            get
            {
                return this.knihaUmrtiField;
            }
            set
            {
                this.knihaUmrtiField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string matricniuradid
        {
            get
            {
                return this.matricniuradidField;
            }
            set
            {
                this.matricniuradidField = value;
            }
        }

        /// <summary>
        /// Uses the same grow-by-one copy as the other Add helpers. A null field becomes a
        /// one-element array; otherwise an array of length n is replaced by a new one of length
        /// n+1, with the new item last.
        /// </summary>
        public void KnihaUmrtiFieldAdd(knihaumrtitype knihaUmrti)
        {
            if (this.knihaUmrtiField == null)
            {
                this.knihaUmrtiField = new knihaumrtitype[1];
                this.knihaUmrtiField[0] = knihaUmrti;
            }
            else
            {
                int len = this.knihaUmrtiField.Length;
                knihaumrtitype[] arr = new knihaumrtitype[len + 1];
                Array.Copy(this.knihaUmrtiField, arr, len);
                arr[len] = knihaUmrti;
                this.knihaUmrtiField = arr;
            }
        }

        /// <summary>
        /// On success it returns true and leaves exMessage empty. On a handled failure it returns
        /// false, and the message starts with the same prefix as in the two branches below.
        /// </summary>
        public bool SerializeToXml(string pathAndName, out string exMessage)
        {
            exMessage = string.Empty;
            if (File.Exists(pathAndName))
            {
                // An existing file with the ReadOnly or Hidden attribute is refused before
                // anything is opened. The | operator does not short-circuit, so both attribute
                // reads always run. A path with no existing file skips this check.
                if (File.GetAttributes(pathAndName).HasFlag(FileAttributes.ReadOnly) | File.GetAttributes(pathAndName).HasFlag(FileAttributes.Hidden))
                {
                    exMessage = "Chyba při serializaci: Soubor " + pathAndName + " již existuje a nelze přepsat.";
                    return false;
                }
            }
            XmlSerializer serializer = new XmlSerializer(typeof(knihyumrtitype));
            try
            {
                // FileMode.Create makes a new file or truncates an existing one, so earlier
                // contents are gone as soon as the stream opens. Returning inside the using block
                // still disposes the stream, which flushes it, before the method returns.
                using (FileStream stream = new FileStream(pathAndName, FileMode.Create))
                {
                    serializer.Serialize(stream, this);
                    return true;
                }
            }
            catch (Exception ex)
            {
                exMessage = "Chyba při serializaci: " + ex.Message;
                return false;
            }

        }

    }
}
