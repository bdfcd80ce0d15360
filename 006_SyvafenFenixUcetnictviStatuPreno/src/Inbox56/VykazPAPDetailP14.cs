#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP14 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP14Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP14Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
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
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodil {
            get {
                return this.kapitalZakladniPodilField;
            }
            set {
                this.kapitalZakladniPodilField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodilPoZmene {
            get {
                return this.kapitalZakladniPodilPoZmeneField;
            }
            set {
                this.kapitalZakladniPodilPoZmeneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalVlastniCelkem {
            get {
                return this.kapitalVlastniCelkemField;
            }
            set {
                this.kapitalVlastniCelkemField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalZakladni {
            get {
                return this.kapitalZakladniField;
            }
            set {
                this.kapitalZakladniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyKapitalove {
            get {
                return this.fondyKapitaloveField;
            }
            set {
                this.fondyKapitaloveField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyRezervniNedelitelneOstatniZeZisku {
            get {
                return this.fondyRezervniNedelitelneOstatniZeZiskuField;
            }
            set {
                this.fondyRezervniNedelitelneOstatniZeZiskuField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniLetaMinula {
            get {
                return this.vysledekHospodareniLetaMinulaField;
            }
            set {
                this.vysledekHospodareniLetaMinulaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniObdobiBezne {
            get {
                return this.vysledekHospodareniObdobiBezneField;
            }
            set {
                this.vysledekHospodareniObdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CenaPodiluPorizovaci {
            get {
                return this.cenaPodiluPorizovaciField;
            }
            set {
                this.cenaPodiluPorizovaciField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CenaPodiluProdejni {
            get {
                return this.cenaPodiluProdejniField;
            }
            set {
                this.cenaPodiluProdejniField = value;
            }
        }
        
        /// <remarks/>
        public DatumType DatumZmenyMajetkoveUcasti {
            get {
                return this.datumZmenyMajetkoveUcastiField;
            }
            set {
                this.datumZmenyMajetkoveUcastiField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType VlivPoZmene {
            get {
                return this.vlivPoZmeneField;
            }
            set {
                this.vlivPoZmeneField = value;
            }
        }
        
        /// <remarks/>
        public VlivVycetType Vliv {
            get {
                return this.vlivField;
            }
            set {
                this.vlivField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VlivVycetType : IdentifikatorType {
    }
}

#pragma warning restore 1591
