#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("29B676CD-D81D-468C-BF90-572ECE6B5347", "738EF7AB-0385-45ED-881C-8D3B396545EE", "111FAE7E-3952-472D-9668-3A79C62C95F8")]
    [System.Runtime.InteropServices.Guid("5b3f766c-0a7e-4010-a844-9e4c45a2c123")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItZasilkaInfo))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tZasilkaInfo : Interfaces.ItZasilkaInfo {

        private tZasilkaInfoTextAdresy textAdresyField;

        private object itemField;

        private tZasilkaInfoPostovniSluzby postovniSluzbyField;

        private object item1Field;

        private System.DateTime datumVypraveniField;

        private bool datumVypraveniFieldSpecified;

        private System.DateTime casVypraveniField;

        private bool casVypraveniFieldSpecified;

        private decimal vahaField;

        private bool vahaFieldSpecified;

        private decimal poplatekField;

        private bool poplatekFieldSpecified;

        private string podaciCisloField;

        private string idZasilkyField;

        private tZasilkaInfoStavZasilky stavZasilkyField;

        private bool stavZasilkyFieldSpecified;

        private string poznamkaField;

        private System.DateTime datumDoruceniField;

        private bool datumDoruceniFieldSpecified;

        private System.DateTime casDoruceniField;

        private bool casDoruceniFieldSpecified;

        private tFileLink[] odkazyNaSouboryField;

        private string dmIDField;

        public tZasilkaInfo() {
            this.dmID = "";
            this.IdZasilky = "";
            this.PodaciCislo = "";
            this.Poznamka = "";
            this.odkazyNaSouboryField = new tFileLink[0];
        }
        public void AddOdkazyNaSoubory(tFileLink odkazyNaSoubory) {
               System.Array.Resize(ref this.odkazyNaSouboryField, this.odkazyNaSouboryField.Length + 1);
               this.odkazyNaSouboryField[this.odkazyNaSouboryField.Length-1] = odkazyNaSoubory;
            }
        
        public tZasilkaInfoTextAdresy TextAdresy {
            get {
                return this.textAdresyField;
            }
            set {
                this.textAdresyField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("ZpusobManipulaceId", typeof(tZasilkaInfoZpusobManipulaceId))]
        [System.Xml.Serialization.XmlElementAttribute("ZpusobManipulaceText", typeof(string))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }

        public tZasilkaInfoPostovniSluzby PostovniSluzby {
            get {
                return this.postovniSluzbyField;
            }
            set {
                this.postovniSluzbyField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("DruhZasilkyId", typeof(tZasilkaInfoDruhZasilkyId))]
        [System.Xml.Serialization.XmlElementAttribute("DruhZasilkyText", typeof(string))]
        public object Item1 {
            get {
                return this.item1Field;
            }
            set {
                this.item1Field = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumVypraveni {
            get {
                return this.datumVypraveniField;
            }
            set {
                this.datumVypraveniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumVypraveniSpecified {
            get {
                return this.datumVypraveniFieldSpecified;
            }
            set {
                this.datumVypraveniFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="time")]
        public System.DateTime CasVypraveni {
            get {
                return this.casVypraveniField;
            }
            set {
                this.casVypraveniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CasVypraveniSpecified {
            get {
                return this.casVypraveniFieldSpecified;
            }
            set {
                this.casVypraveniFieldSpecified = value;
            }
        }

        public decimal Vaha {
            get {
                return this.vahaField;
            }
            set {
                this.vahaField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VahaSpecified {
            get {
                return this.vahaFieldSpecified;
            }
            set {
                this.vahaFieldSpecified = value;
            }
        }

        public decimal Poplatek {
            get {
                return this.poplatekField;
            }
            set {
                this.poplatekField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PoplatekSpecified {
            get {
                return this.poplatekFieldSpecified;
            }
            set {
                this.poplatekFieldSpecified = value;
            }
        }

        public string PodaciCislo {
            get {
                return this.podaciCisloField;
            }
            set {
                this.podaciCisloField = value;
            }
        }

        public string IdZasilky {
            get {
                return this.idZasilkyField;
            }
            set {
                this.idZasilkyField = value;
            }
        }

        public tZasilkaInfoStavZasilky StavZasilky {
            get {
                return this.stavZasilkyField;
            }
            set {
                this.stavZasilkyField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool StavZasilkySpecified {
            get {
                return this.stavZasilkyFieldSpecified;
            }
            set {
                this.stavZasilkyFieldSpecified = value;
            }
        }

        public string Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumDoruceni {
            get {
                return this.datumDoruceniField;
            }
            set {
                this.datumDoruceniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumDoruceniSpecified {
            get {
                return this.datumDoruceniFieldSpecified;
            }
            set {
                this.datumDoruceniFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType="time")]
        public System.DateTime CasDoruceni {
            get {
                return this.casDoruceniField;
            }
            set {
                this.casDoruceniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CasDoruceniSpecified {
            get {
                return this.casDoruceniFieldSpecified;
            }
            set {
                this.casDoruceniFieldSpecified = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("dmFileLink", IsNullable=false)]
        public tFileLink[] OdkazyNaSoubory {
            get {
                return this.odkazyNaSouboryField;
            }
            set {
                this.odkazyNaSouboryField = value;
            }
        }

        public string dmID {
            get {
                return this.dmIDField;
            }
            set {
                this.dmIDField = value;
            }
        }
    }
}

#pragma warning restore 1591
