namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class RisreZpravaType {
        
        private object itemField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Rezervace", typeof(RezervaceType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", typeof(RezervaceOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", typeof(RezervaceZmenaType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", typeof(RezervaceZmenaOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", typeof(RozpoctoveOpatreniType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", typeof(RozpoctoveOpatreniIdentifikaceType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", typeof(RozpoctoveOpatreniOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", typeof(RozpoctoveOpatreniVypisType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", typeof(ZpracovaniHlaseniType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
}
