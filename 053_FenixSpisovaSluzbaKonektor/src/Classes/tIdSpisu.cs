namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("ad5648cb-8ebc-4999-a67d-d811b3260541")]
    [Microsoft.VisualBasic.ComClass("8469D793-6C2D-41F1-AEC1-B76A3834A5A4", 
        "26D0B28C-A750-419D-9740-834AE6D773F2", "892FE97C-1F59-4896-9C30-1BB853023A10")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItIdSpisu))]
    public class tIdSpisu : Interfaces.ItIdSpisu {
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
