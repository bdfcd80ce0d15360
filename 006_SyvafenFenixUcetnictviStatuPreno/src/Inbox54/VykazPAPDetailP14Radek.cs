namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    public partial class VykazPAPDetailP14Radek {
        
        private PartnerIdentifikaceType partnerField;
        
        private PodilProcentoType kapitalZakladniPodilField;
        
        private PodilProcentoType kapitalZakladniPodilPoZmeneField;
        
        private FinancniCastkaType kapitalVlastniCelkemField;
        
        private FinancniCastkaType kapitalZakladniField;
        
        private FinancniCastkaType fondyKapitaloveField;
        
        private FinancniCastkaType fondyRezervniNedelitelneOstatniZeZiskuField;
        
        private FinancniCastkaType vysledekHospodareniLetaMinulaField;
        
        private FinancniCastkaType vysledekHospodareniObdobiBezneField;
        
        private FinancniCastkaType cenaPodiluPorizovaciField;
        
        private FinancniCastkaType cenaPodiluProdejniField;
        
        private DatumType datumZmenyMajetkoveUcastiField;
        
        private PodilProcentoType vlivPoZmeneField;
        
        private VlivVycetType vlivField;
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public PodilProcentoType KapitalZakladniPodil {
            get {
                return this.kapitalZakladniPodilField;
            }
            set {
                this.kapitalZakladniPodilField = value;
            }
        }
        
        public PodilProcentoType KapitalZakladniPodilPoZmene {
            get {
                return this.kapitalZakladniPodilPoZmeneField;
            }
            set {
                this.kapitalZakladniPodilPoZmeneField = value;
            }
        }
        
        public FinancniCastkaType KapitalVlastniCelkem {
            get {
                return this.kapitalVlastniCelkemField;
            }
            set {
                this.kapitalVlastniCelkemField = value;
            }
        }
        
        public FinancniCastkaType KapitalZakladni {
            get {
                return this.kapitalZakladniField;
            }
            set {
                this.kapitalZakladniField = value;
            }
        }
        
        public FinancniCastkaType FondyKapitalove {
            get {
                return this.fondyKapitaloveField;
            }
            set {
                this.fondyKapitaloveField = value;
            }
        }
        
        public FinancniCastkaType FondyRezervniNedelitelneOstatniZeZisku {
            get {
                return this.fondyRezervniNedelitelneOstatniZeZiskuField;
            }
            set {
                this.fondyRezervniNedelitelneOstatniZeZiskuField = value;
            }
        }
        
        public FinancniCastkaType VysledekHospodareniLetaMinula {
            get {
                return this.vysledekHospodareniLetaMinulaField;
            }
            set {
                this.vysledekHospodareniLetaMinulaField = value;
            }
        }
        
        public FinancniCastkaType VysledekHospodareniObdobiBezne {
            get {
                return this.vysledekHospodareniObdobiBezneField;
            }
            set {
                this.vysledekHospodareniObdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType CenaPodiluPorizovaci {
            get {
                return this.cenaPodiluPorizovaciField;
            }
            set {
                this.cenaPodiluPorizovaciField = value;
            }
        }
        
        public FinancniCastkaType CenaPodiluProdejni {
            get {
                return this.cenaPodiluProdejniField;
            }
            set {
                this.cenaPodiluProdejniField = value;
            }
        }
        
        public DatumType DatumZmenyMajetkoveUcasti {
            get {
                return this.datumZmenyMajetkoveUcastiField;
            }
            set {
                this.datumZmenyMajetkoveUcastiField = value;
            }
        }
        
        public PodilProcentoType VlivPoZmene {
            get {
                return this.vlivPoZmeneField;
            }
            set {
                this.vlivPoZmeneField = value;
            }
        }
        
        public VlivVycetType Vliv {
            get {
                return this.vlivField;
            }
            set {
                this.vlivField = value;
            }
        }
    }
}
