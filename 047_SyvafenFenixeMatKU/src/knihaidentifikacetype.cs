/*
 * Carries the identifying strings of one knihaumrtitype as XML elements plus a zujid attribute,
 * for XmlSerializer and COM clients. Every member is a plain string with no check, so both empty
 * and null are accepted. okres is the only nullable member, so it alone is written as a nil
 * element when null. A null druh, nazevMatricnihoUradu or vedenaPro is simply left out.
 */
namespace Syvafen.Fenix.eMatKU
{
    /// <summary>
    /// COM clients find this class through the fixed identifiers in ComClass and reach it through
    /// its default interface, Interfaces.Iknihaidentifikacetype.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("3DD5E322-EC71-42D0-8471-0675CE8666B0", "D51B3D9F-4A5E-4049-BE4E-826D022A9755", "090593CC-C8C0-4B8F-AEAD-3E4E1A042499"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Iknihaidentifikacetype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class knihaidentifikacetype : Interfaces.Iknihaidentifikacetype
    {

        private string druhField;

        private string nazevMatricnihoUraduField;

        private string okresField;

        private string vedenaProField;

        private string zujidField;

        /// <summary>
        /// This public parameterless constructor is required by XmlSerializer when reading and by
        /// COM creation. All fields start as null.
        /// </summary>
        public knihaidentifikacetype()
        {
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string druh
        {
            get
            {
                return this.druhField;
            }
            set
            {
                this.druhField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string nazevMatricnihoUradu
        {
            get
            {
                return this.nazevMatricnihoUraduField;
            }
            set
            {
                this.nazevMatricnihoUraduField = value;
            }
        }

        /// <summary>
        /// With IsNullable = true, a null okres still produces an okres element carrying
        /// xsi:nil="true", which reads back as null.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public string okres
        {
            get
            {
                return this.okresField;
            }
            set
            {
                this.okresField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string vedenaPro
        {
            get
            {
                return this.vedenaProField;
            }
            set
            {
                this.vedenaProField = value;
            }
        }

        /// <summary>
        /// zujid is serialized as an attribute of the element, and a null value omits the
        /// attribute.
        /// </summary>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zujid
        {
            get
            {
                return this.zujidField;
            }
            set
            {
                this.zujidField = value;
            }
        }
    }
}
