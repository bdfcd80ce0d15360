namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("5d44df5b-7eed-4e69-8a48-35c5746a2d20")]
    [Microsoft.VisualBasic.ComClass("9FD3E329-10F2-4120-AF3C-DA9960502DB7", 
        "BF5178F8-B2C0-4EAD-A330-AD5D86F5EBC5", "FED9B81D-322E-43AF-943E-6D899A57DB8F")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItVypraveni))]
    public class tVypraveni : Interfaces.ItVypraveni {
        private tIdentifikator identifikatorField;
        private tAdresat adresatField;
        private tZasilkaInfo zasilkaInfoField;

        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        public tAdresat Adresat {
            get {
                return this.adresatField;
            }
            set {
                this.adresatField = value;
            }
        }
        
        public tZasilkaInfo ZasilkaInfo {
            get {
                return this.zasilkaInfoField;
            }
            set {
                this.zasilkaInfoField = value;
            }
        }
    }
}
