namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class CastIIIType {
        
        private PopisTextType1 komentarField;
        
        /// <remarks/>
        public PopisTextType1 Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
    }
}
