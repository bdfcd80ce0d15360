namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class VykazFin212MVykazRadek6 {
        
        private znakUcelovyType1 znakUcelovyField;
        
        private VykazFin212MVykazRadekCelkem celkemField;
        
        private ZnakUcelovyDetailType[] detailField;
        
        /// <remarks/>
        public znakUcelovyType1 ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        /// <remarks/>
        public VykazFin212MVykazRadekCelkem Celkem {
            get {
                return this.celkemField;
            }
            set {
                this.celkemField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Detail")]
        public ZnakUcelovyDetailType[] Detail {
            get {
                return this.detailField;
            }
            set {
                this.detailField = value;
            }
        }
    }
}
