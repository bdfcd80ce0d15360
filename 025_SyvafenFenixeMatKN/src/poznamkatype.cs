namespace Syvafen.Fenix.eMatKN
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("9904DF2C-346F-4F17-9B88-3AB9032F90CF", "7F612DD9-2112-454F-B909-659F8E65B0F0", "CE364B16-B002-46D5-B95F-487505BFD11B")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Ipoznamkatype))]
    public class poznamkatype : kvalitaudajetype, Syvafen.Fenix.eMatKN.Interfaces.Ipoznamkatype
    {

        private bool poznamkaField;

        public poznamkatype()
        {
        }

        /// <remarks/>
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
