namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    using System.Xml.Serialization;
    
    
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast6RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class Cast6RadekType1 {
        
        private PolozkaPKPCast6Type polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        public PolozkaPKPCast6Type PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast5RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class Cast5RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private TextType vysvetleniField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        public TextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast4RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class Cast4RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast3RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class Cast3RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaBruttoField;
        
        private FinancniCastkaType polozkyOpravneObdobiBezneField;
        
        private FinancniCastkaType polozkyOpravneObdobiPredchazejiciField;
        
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        public PolozkaPKPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        public FinancniCastkaType CastkaBrutto {
            get {
                return this.castkaBruttoField;
            }
            set {
                this.castkaBruttoField = value;
            }
        }
        
        public FinancniCastkaType PolozkyOpravneObdobiBezne {
            get {
                return this.polozkyOpravneObdobiBezneField;
            }
            set {
                this.polozkyOpravneObdobiBezneField = value;
            }
        }
        
        public FinancniCastkaType PolozkyOpravneObdobiPredchazejici {
            get {
                return this.polozkyOpravneObdobiPredchazejiciField;
            }
            set {
                this.polozkyOpravneObdobiPredchazejiciField = value;
            }
        }
    }

    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast2RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class Cast2RadekType1 {
        
        private PartnerIdentifikaceType partnerField;
        
        private PodilProcentoType kapitalZakladniPodilField;
        
        private PodilProcentoType kapitalZakladniPodilPoZmeneField;
        
        private FinancniCastkaType kapitalVlastniField;
        
        private FinancniCastkaType kapitalZakladniField;
        
        private FinancniCastkaType fondyKapitaloveField;
        
        private FinancniCastkaType fondyOstatniField;
        
        private FinancniCastkaType vysledekHospodareniLetaMinulaField;
        
        private FinancniCastkaType vysledekHospodareniObdobiBezneField;
        
        private FinancniCastkaType podilCenaPorizovaciField;
        
        private FinancniCastkaType podilCenaProdejniField;
        
        private DatumXMLType ucastMajetkovaZmenaDatumField;
        
        private PodilProcentoType vlivProcentniField;
        
        private VlivKodType vlivKodField;
        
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
        
        public FinancniCastkaType KapitalVlastni {
            get {
                return this.kapitalVlastniField;
            }
            set {
                this.kapitalVlastniField = value;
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
        
        public FinancniCastkaType FondyOstatni {
            get {
                return this.fondyOstatniField;
            }
            set {
                this.fondyOstatniField = value;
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
        
        public FinancniCastkaType PodilCenaPorizovaci {
            get {
                return this.podilCenaPorizovaciField;
            }
            set {
                this.podilCenaPorizovaciField = value;
            }
        }
        
        public FinancniCastkaType PodilCenaProdejni {
            get {
                return this.podilCenaProdejniField;
            }
            set {
                this.podilCenaProdejniField = value;
            }
        }
        
        public DatumXMLType UcastMajetkovaZmenaDatum {
            get {
                return this.ucastMajetkovaZmenaDatumField;
            }
            set {
                this.ucastMajetkovaZmenaDatumField = value;
            }
        }
        
        public PodilProcentoType VlivProcentni {
            get {
                return this.vlivProcentniField;
            }
            set {
                this.vlivProcentniField = value;
            }
        }
        
        public VlivKodType VlivKod {
            get {
                return this.vlivKodField;
            }
            set {
                this.vlivKodField = value;
            }
        }
    }
}
