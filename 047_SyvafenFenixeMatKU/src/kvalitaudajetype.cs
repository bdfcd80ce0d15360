/*
 * The value wrapper that most members of the other types use. It holds an element's text plus two
 * bool attributes, platnost and vecnost. XmlInclude lets a poznamkatype instance appear wherever a
 * kvalitaudajetype is declared, and the serializer then marks that element with xsi:type so it
 * reads back as the derived type.
 */
namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("68E51B94-606C-46B6-927B-D3D333670516", "E7283626-2A78-44D0-BE55-0812F771AB3B", "626B8480-D72C-4C0E-AB58-40B6506135B8"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Ikvalitaudajetype)), System.Xml.Serialization.XmlIncludeAttribute(typeof(poznamkatype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class kvalitaudajetype : Interfaces.Ikvalitaudajetype
    {

        /// <summary>
        /// platnost and vecnost have no Specified companions, so both are always written as
        /// attributes, as false when never set.
        /// </summary>
        private bool platnostField;

        private bool vecnostField;

        private string valueField;

        /// <summary>
        /// XmlSerializer, COM, and the poznamkatype constructor through base() all create instances
        /// through this constructor.
        /// </summary>
        public kvalitaudajetype()
        {
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool platnost
        {
            get
            {
                return this.platnostField;
            }
            set
            {
                this.platnostField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool vecnost
        {
            get
            {
                return this.vecnostField;
            }
            set
            {
                this.vecnostField = value;
            }
        }

        /// <summary>
        /// XmlText maps Value to the character content of the element itself. When Value is null,
        /// the element is written with only its attributes.
        /// </summary>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }
}
