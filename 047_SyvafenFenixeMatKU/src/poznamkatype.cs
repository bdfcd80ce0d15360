/*
 * Extends kvalitaudajetype with one more bool attribute, poznamka, and is the item type of
 * verzetype.zaznamyAOpravyPredPodpisem. The inherited text, platnost and vecnost serialize as they
 * do in the base class.
 */
namespace Syvafen.Fenix.eMatKU
{
    [System.Runtime.InteropServices.ComVisibleAttribute(true), Microsoft.VisualBasic.ComClass("611A0BFF-873D-429F-886C-43AF7A515048", "8B55330A-2CBD-4E3B-85A8-B04ABC3DC782", "C05414E4-49FD-45D4-BD2F-11795C454025"), System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Interfaces.Ipoznamkatype)), System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0"), System.SerializableAttribute(), System.Diagnostics.DebuggerStepThroughAttribute(), System.ComponentModel.DesignerCategoryAttribute("code")]
    public class poznamkatype : kvalitaudajetype, Interfaces.Ipoznamkatype
    {

        /// <summary>
        /// This is written as an attribute beside the inherited ones. Like them, it is always
        /// present and is false unless set.
        /// </summary>
        private bool poznamkaField;

        public poznamkatype() : base()
        {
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
    }
}
