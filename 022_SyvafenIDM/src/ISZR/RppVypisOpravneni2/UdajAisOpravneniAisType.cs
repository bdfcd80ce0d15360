namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajAisSluzbyEditType))]
    public partial class UdajAisOpravneniAisType : UdajAisType {
        
        private TypOpravneniUdajeAisType typOpravneniUdajeField;

        /// <remarks/>
        public TypOpravneniUdajeAisType TypOpravneniUdaje {
            get {
                return this.typOpravneniUdajeField;
            }
            set {
                this.typOpravneniUdajeField = value;
            }
        }
        
        /// <summary>
        /// Vrací textovou reprezentaci XML modelu pro snazší ladění.
        /// </summary>
        public override string ToString() {
            return Nazev + " -> " + base.ToString();
        }
    }
}
