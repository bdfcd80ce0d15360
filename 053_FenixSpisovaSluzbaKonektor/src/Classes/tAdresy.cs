#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("6F262327-034F-45C2-8B9E-6CBEE0CE8144", "94C9AE95-39EB-4F0F-A611-2185451B75C1", "CB3E1AFF-B38F-4128-80FE-E76858225EE8")]
    [System.Runtime.InteropServices.Guid("5fed5abb-6aeb-43b1-bcdf-2b4a898885ef")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItAdresy))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tAdresy : Interfaces.ItAdresy {

        private tAdresaPostovni[] adresaPostovniField;

        private tAdresaDS adresaDSField;

        private tAdresaElektronicka[] adresaElektronickaField;

        public tAdresy() {
            this.adresaElektronickaField = new tAdresaElektronicka[1];
            this.adresaPostovniField = new tAdresaPostovni[2];
        }
        public void AddAdresaElektronicka(tAdresaElektronicka adresaElektronicka) {
               System.Array.Resize(ref this.adresaElektronickaField, this.adresaElektronickaField.Length + 1);
               this.adresaElektronickaField[this.adresaElektronickaField.Length-1] = adresaElektronicka;
            }
        
        public void AddAdresaPostovni(tAdresaPostovni adresaPostovni) {
               System.Array.Resize(ref this.adresaPostovniField, this.adresaPostovniField.Length + 1);
               this.adresaPostovniField[this.adresaPostovniField.Length-1] = adresaPostovni;
            }
        
        [System.Xml.Serialization.XmlElementAttribute("AdresaPostovni")]
        public tAdresaPostovni[] AdresaPostovni {
            get {
                return this.adresaPostovniField;
            }
            set {
                this.adresaPostovniField = value;
            }
        }

        public tAdresaDS AdresaDS {
            get {
                return this.adresaDSField;
            }
            set {
                this.adresaDSField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("AdresaElektronicka")]
        public tAdresaElektronicka[] AdresaElektronicka {
            get {
                return this.adresaElektronickaField;
            }
            set {
                this.adresaElektronickaField = value;
            }
        }
    }
}

#pragma warning restore 1591
