namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class PartnerIdentifikaceType : IPartnerIdentifikaceType {
        
        private object[] itemsField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PartnerIC", typeof(SubjektICOType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerNazev", typeof(TextType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerZeme", typeof(PartnerNerezidentVycetType))]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
            }
        }
    }
}
