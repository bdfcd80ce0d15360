namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public class PartnerIdentifikaceType {
        
        private object[] itemsField;
        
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
