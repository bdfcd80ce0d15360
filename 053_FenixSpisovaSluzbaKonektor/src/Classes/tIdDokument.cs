namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("5d85c2c3-250d-4f55-bf22-3d7f67f5bfde")]
    [Microsoft.VisualBasic.ComClass("534A6A46-1398-41A4-BABA-8EDABEA5F61B", 
        "2AD2C4D6-A199-4F22-9B02-22867A7E1DE2", "CBEA030F-212F-4655-85E1-810F3B75589B")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItIdDokument))]
    public class tIdDokument : Interfaces.ItIdDokument {
        private tIdentifikator identifikatorField;
        private tDoplnujiciData doplnujiciDataField;

        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        public tDoplnujiciData DoplnujiciData {
            get {
                return this.doplnujiciDataField;
            }
            set {
                this.doplnujiciDataField = value;
            }
        }
    }
}
