#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("6555042C-15AE-4C70-B901-715A88270156", "FA24394E-E2A0-4C51-9F5C-21E81144B47A", "F4201EAF-E388-45E6-ABBE-2F2F746B4790")]
    [System.Runtime.InteropServices.Guid("ae486ed1-4eb4-4cb8-9127-92d4f85e5275")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItAdresaElektronicka))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tAdresaElektronicka : Interfaces.ItAdresaElektronicka {

        private tIdentifikator identifikatorField;

        private tAdresaElektronickaTyp typField;

        private string kontaktField;

        public tAdresaElektronicka() {
            this.Kontakt = "";
        }
        
        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }

        public tAdresaElektronickaTyp Typ {
            get {
                return this.typField;
            }
            set {
                this.typField = value;
            }
        }

        public string Kontakt {
            get {
                return this.kontaktField;
            }
            set {
                this.kontaktField = value;
            }
        }
    }
}

#pragma warning restore 1591
