namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("d63ce4db-0510-45ab-af53-e69f09892ffa")]
    [Microsoft.VisualBasic.ComClass("3853B966-4015-42FF-B98D-FBF0B1191454", 
        "EA91DD56-3743-4941-9F5A-1C301B5DC4A1", "FEE05AB2-E3C2-4E4C-85F9-0F9A3F794BED")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItVyrizeni))]
    public class tVyrizeni : Interfaces.ItVyrizeni {
        private tVyrizeniZpusobVyrizeni zpusobVyrizeniField;
        private System.DateTime datumCasVyrizeniField;
        private string obsahVyrizeniField;
        private string oduvodneniField;
        
        public tVyrizeni() {
            this.ObsahVyrizeni = "";
            this.Oduvodneni = "";
        }

        public tVyrizeniZpusobVyrizeni ZpusobVyrizeni {
            get {
                return this.zpusobVyrizeniField;
            }
            set {
                this.zpusobVyrizeniField = value;
            }
        }
        
        public System.DateTime DatumCasVyrizeni {
            get {
                return this.datumCasVyrizeniField;
            }
            set {
                this.datumCasVyrizeniField = value;
            }
        }
        
        public string ObsahVyrizeni {
            get {
                return this.obsahVyrizeniField;
            }
            set {
                this.obsahVyrizeniField = value;
            }
        }
        
        public string Oduvodneni {
            get {
                return this.oduvodneniField;
            }
            set {
                this.oduvodneniField = value;
            }
        }
    }
}
