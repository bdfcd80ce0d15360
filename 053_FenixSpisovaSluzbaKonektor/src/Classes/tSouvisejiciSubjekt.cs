namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("3765706b-8510-45ec-84c7-1567e083ef47")]
    [Microsoft.VisualBasic.ComClass("F515C4B2-0637-4B97-8FA4-C22857A7294F", 
        "6A2F8BAA-32F8-442D-82F3-AC69CEF3C9D8", "2B0983A4-A55B-4F6A-879D-BDC622D17CA5")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItSouvisejiciSubjekt))]
    public class tSouvisejiciSubjekt : Interfaces.ItSouvisejiciSubjekt {
        
        private tSubjekt subjektField;
        
        private string[] duvodvazbyField;

        public tSouvisejiciSubjekt() {
            this.duvodvazbyField = new string[0];
        }

        public void AddDuvodvazby(string duvodvazby) {
            System.Array.Resize<string>(ref this.duvodvazbyField, this.duvodvazbyField.Length + 1);
            this.duvodvazbyField[this.duvodvazbyField.Length - 1] = duvodvazby;
        }

        public tSubjekt Subjekt {
            get {
                return this.subjektField;
            }
            set {
                this.subjektField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Duvodvazby")]
        public string[] Duvodvazby {
            get {
                return this.duvodvazbyField;
            }
            set {
                this.duvodvazbyField = value;
            }
        }
    }
}
