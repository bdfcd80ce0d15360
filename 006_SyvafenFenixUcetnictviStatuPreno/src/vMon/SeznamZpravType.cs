namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SeznamZpravType {
        
        private ZpravaType[] zpravaField;
        
        private PocetType pocetZpravField;
        
        [System.Xml.Serialization.XmlElementAttribute("Zprava")]
        public ZpravaType[] Zprava {
            get {
                return this.zpravaField;
            }
            set {
                this.zpravaField = value;
            }
        }
        
        public PocetType PocetZprav {
            get {
                return this.pocetZpravField;
            }
            set {
                this.pocetZpravField = value;
            }
        }
    }
}
