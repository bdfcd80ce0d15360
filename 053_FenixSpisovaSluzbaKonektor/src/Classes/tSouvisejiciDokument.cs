namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("4e37901c-2a2c-4678-83e7-9ae61b00889a")]
    [Microsoft.VisualBasic.ComClass("BC18E239-0EFD-4E4C-A8AD-7978BDB310D3", 
        "F1937959-4711-4221-B3F2-FEE5B774C393", "1FE3ABA1-ED8E-4214-B0B5-BFF49FE8B6E5")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItSouvisejiciDokument))]
    public class tSouvisejiciDokument : Interfaces.ItSouvisejiciDokument {
        
        private tIdentifikator identifikatorField;
        
        private tSouvisejiciDokumentDuvodId duvodIdField;
        
        private string duvodTextField;
        
        private tDoplnujiciData doplnujiciDataField;

        public tSouvisejiciDokument() {
            this.DuvodText = "";
        }
        
        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        public tSouvisejiciDokumentDuvodId DuvodId {
            get {
                return this.duvodIdField;
            }
            set {
                this.duvodIdField = value;
            }
        }
        
        public string DuvodText {
            get {
                return this.duvodTextField;
            }
            set {
                this.duvodTextField = value;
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
