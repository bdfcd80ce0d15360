namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class KRKPrehledType {
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private DatumXMLOmezenyRozsahType kontrolaDatumField;
        
        private StavKRKType kontrolaStavField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType KontrolaDatum {
            get {
                return this.kontrolaDatumField;
            }
            set {
                this.kontrolaDatumField = value;
            }
        }
        
        public StavKRKType KontrolaStav {
            get {
                return this.kontrolaStavField;
            }
            set {
                this.kontrolaStavField = value;
            }
        }
    }
}
