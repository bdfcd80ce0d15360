#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("865C6648-265B-4958-B9B0-0DC39A6556D6", "732FE3CC-FEF4-4F7A-9360-92338E5E5D2A", "2A78845D-D1DD-4CAA-99B5-CB2C319AF14D")]
    [System.Runtime.InteropServices.Guid("60bc250e-9a4b-4006-8c03-c625b44fa013")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItZasilkaInfoTextAdresy))]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tZasilkaInfoTextAdresy : Interfaces.ItZasilkaInfoTextAdresy {

        private string adresaRadek1Field;

        private string adresaRadek2Field;

        private string adresaRadek3Field;

        private string adresaRadek4Field;

        private string adresaRadek5Field;

        private string adresaRadek6Field;

        private string adresaRadek7Field;

        private string adresaRadek8Field;

        public tZasilkaInfoTextAdresy() {
            this.AdresaRadek1 = "";
            this.AdresaRadek2 = "";
            this.AdresaRadek3 = "";
            this.AdresaRadek4 = "";
            this.AdresaRadek5 = "";
            this.AdresaRadek6 = "";
            this.AdresaRadek7 = "";
            this.AdresaRadek8 = "";
        }
        
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek1 {
            get {
                return this.adresaRadek1Field;
            }
            set {
                this.adresaRadek1Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek2 {
            get {
                return this.adresaRadek2Field;
            }
            set {
                this.adresaRadek2Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek3 {
            get {
                return this.adresaRadek3Field;
            }
            set {
                this.adresaRadek3Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek4 {
            get {
                return this.adresaRadek4Field;
            }
            set {
                this.adresaRadek4Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek5 {
            get {
                return this.adresaRadek5Field;
            }
            set {
                this.adresaRadek5Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek6 {
            get {
                return this.adresaRadek6Field;
            }
            set {
                this.adresaRadek6Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek7 {
            get {
                return this.adresaRadek7Field;
            }
            set {
                this.adresaRadek7Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public string AdresaRadek8 {
            get {
                return this.adresaRadek8Field;
            }
            set {
                this.adresaRadek8Field = value;
            }
        }
    }
}

#pragma warning restore 1591
