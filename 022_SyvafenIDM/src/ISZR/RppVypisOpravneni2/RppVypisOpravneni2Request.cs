namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni2:v1")]
    public partial class RppVypisOpravneni2Type : IszrZadostAbstractType {
        
        private RppVypisOpravneni2TypeZadost zadostField;

        /// <remarks/>
        public RppVypisOpravneni2TypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneni2:v1")]
    public partial class RppVypisOpravneni2TypeZadost {
        
        private RppVypisOpravneni2DataType rppVypisOpravneni2DataField;

        /// <remarks/>
        public RppVypisOpravneni2DataType RppVypisOpravneni2Data {
            get {
                return this.rppVypisOpravneni2DataField;
            }
            set {
                this.rppVypisOpravneni2DataField = value;
            }
        }
    }
}
