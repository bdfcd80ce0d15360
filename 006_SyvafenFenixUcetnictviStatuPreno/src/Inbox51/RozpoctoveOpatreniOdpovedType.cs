namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniOdpovedType {
        
        private DokladRozpoctovyStavType dokladRozpoctovyStavField;
        
        private ZpracovaniHlaseniType zpracovaniVysledekField;
        
        /// <remarks/>
        public DokladRozpoctovyStavType DokladRozpoctovyStav {
            get {
                return this.dokladRozpoctovyStavField;
            }
            set {
                this.dokladRozpoctovyStavField = value;
            }
        }
        
        /// <remarks/>
        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }
}
