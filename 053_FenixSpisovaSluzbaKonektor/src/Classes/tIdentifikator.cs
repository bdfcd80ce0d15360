#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("E842D40A-9723-410C-9559-DFC8AB3DB9A7", "479D19C5-423C-4ADD-B75C-649C1CE58333", "1A11E81C-0AA9-490B-8368-272B803C6674")]
    [System.Runtime.InteropServices.Guid("623ba6ef-3847-4808-be00-95ccefd1d8a8")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItIdentifikator))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tIdentifikator : Interfaces.ItIdentifikator {

        private string hodnotaIDField;

        private string zdrojIDField;

        public tIdentifikator() {
            this.HodnotaID = "";
            this.ZdrojID = "";
        }
        
        public string HodnotaID {
            get {
                return this.hodnotaIDField;
            }
            set {
                this.hodnotaIDField = value;
            }
        }

        public string ZdrojID {
            get {
                return this.zdrojIDField;
            }
            set {
                this.zdrojIDField = value;
            }
        }
    }
}

#pragma warning restore 1591
