#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("E514911C-5E8C-4E5D-9D9C-727C98380805", "32A25D71-937F-4F82-A0B6-7DDB83887C98", "12E4A9BD-CF27-4F80-9534-846E74763302")]
    [System.Runtime.InteropServices.Guid("ded44f43-281c-44d6-a9d3-1c7ab34a4135")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItAdresaPostovni))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tAdresaPostovni : Interfaces.ItAdresaPostovni {

        private tIdentifikator identifikatorField;

        private string obecField;

        private string castObceField;

        private string mestskaCastField;

        private string uliceField;

        private string evidencniCisloField;

        private string orientacniCisloField;

        private string znakCisOrientacniField;

        private string popisneCisloField;

        private string pscField;

        private string zemeField;

        private string ruianVazbaField;

        private string poznamkaField;

        private string pOBOXField;

        private tAdresaPostovniTypAdresy typAdresyField;

        private bool typAdresyFieldSpecified;

        private string dodaciPostaField;

        private string okresField;

        public tAdresaPostovni() {
            this.CastObce = "";
            this.DodaciPosta = "";
            this.EvidencniCislo = "";
            this.MestskaCast = "";
            this.Obec = "";
            this.Okres = "";
            this.OrientacniCislo = "";
            this.POBOX = "";
            this.PopisneCislo = "";
            this.Poznamka = "";
            this.Psc = "";
            this.RuianVazba = "";
            this.Ulice = "";
            this.Zeme = "";
            this.ZnakCisOrientacni = "";
        }
        
        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }

        public string Obec {
            get {
                return this.obecField;
            }
            set {
                this.obecField = value;
            }
        }

        public string CastObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }

        public string MestskaCast {
            get {
                return this.mestskaCastField;
            }
            set {
                this.mestskaCastField = value;
            }
        }

        public string Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }

        public string EvidencniCislo {
            get {
                return this.evidencniCisloField;
            }
            set {
                this.evidencniCisloField = value;
            }
        }

        public string OrientacniCislo {
            get {
                return this.orientacniCisloField;
            }
            set {
                this.orientacniCisloField = value;
            }
        }

        public string ZnakCisOrientacni {
            get {
                return this.znakCisOrientacniField;
            }
            set {
                this.znakCisOrientacniField = value;
            }
        }

        public string PopisneCislo {
            get {
                return this.popisneCisloField;
            }
            set {
                this.popisneCisloField = value;
            }
        }

        public string Psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
            }
        }

        public string Zeme {
            get {
                return this.zemeField;
            }
            set {
                this.zemeField = value;
            }
        }

        public string RuianVazba {
            get {
                return this.ruianVazbaField;
            }
            set {
                this.ruianVazbaField = value;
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

        public string POBOX {
            get {
                return this.pOBOXField;
            }
            set {
                this.pOBOXField = value;
            }
        }

        public tAdresaPostovniTypAdresy TypAdresy {
            get {
                return this.typAdresyField;
            }
            set {
                this.typAdresyField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypAdresySpecified {
            get {
                return this.typAdresyFieldSpecified;
            }
            set {
                this.typAdresyFieldSpecified = value;
            }
        }

        public string DodaciPosta {
            get {
                return this.dodaciPostaField;
            }
            set {
                this.dodaciPostaField = value;
            }
        }

        public string Okres {
            get {
                return this.okresField;
            }
            set {
                this.okresField = value;
            }
        }
    }
}

#pragma warning restore 1591
