namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    public partial class VykazRadekType {
        
        private decimal pocetZamestnancuRozpocetSchvalenyField;
        
        private decimal pocetZamestnancuRozpocetSchvalenyEUFMField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachPrumerField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachEUFMField;
        
        private decimal pocetZamestnancuSkutecnostPrumerField;
        
        private decimal pocetZamestnancuSkutecnostLimitRegulaceEUFMField;
        
        private decimal pocetZamestnancuSkutecnostLimitRegulaceOstatniField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField;
        
        private decimal pocetZamestancuSkutecnostUvazkyPocetField;
        
        private decimal pocetZamestancuSkutecnostUvazkyPocetEUFMField;
        
        public decimal PocetZamestnancuRozpocetSchvaleny {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetSchvalenyEUFM {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachPrumer {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachPrumerField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachPrumerField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachEUFM {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostPrumer {
            get {
                return this.pocetZamestnancuSkutecnostPrumerField;
            }
            set {
                this.pocetZamestnancuSkutecnostPrumerField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostLimitRegulaceEUFM {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostLimitRegulaceOstatni {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField = value;
            }
        }
        
        public decimal PocetZamestancuSkutecnostUvazkyPocet {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetField = value;
            }
        }
        
        public decimal PocetZamestancuSkutecnostUvazkyPocetEUFM {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetEUFMField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetEUFMField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
    public partial class kapitalVlastniType {
        
        private KapitalVlastniSoucetType kapitalVlastniSoucetField;
        
        private jmeniZakladniType jmeniZakladniField;
        
        private rozdilyOcenovaciType rozdilyOcenovaciField;
        
        private fondyKapitaloveOstatniType fondyKapitaloveOstatniField;
        
        private fondyZiskOstatniType fondyZiskOstatniField;
        
        private fondyPojisteniZdravotniVerejneType fondyPojisteniZdravotniVerejneField;
        
        private VysledekHospodareniType vysledekHospodareniField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public KapitalVlastniSoucetType KapitalVlastniSoucet {
            get {
                return this.kapitalVlastniSoucetField;
            }
            set {
                this.kapitalVlastniSoucetField = value;
            }
        }
        
        public jmeniZakladniType JmeniZakladni {
            get {
                return this.jmeniZakladniField;
            }
            set {
                this.jmeniZakladniField = value;
            }
        }
        
        public rozdilyOcenovaciType RozdilyOcenovaci {
            get {
                return this.rozdilyOcenovaciField;
            }
            set {
                this.rozdilyOcenovaciField = value;
            }
        }
        
        public fondyKapitaloveOstatniType FondyKapitaloveOstatni {
            get {
                return this.fondyKapitaloveOstatniField;
            }
            set {
                this.fondyKapitaloveOstatniField = value;
            }
        }
        
        public fondyZiskOstatniType FondyZiskOstatni {
            get {
                return this.fondyZiskOstatniField;
            }
            set {
                this.fondyZiskOstatniField = value;
            }
        }
        
        public fondyPojisteniZdravotniVerejneType FondyPojisteniZdravotniVerejne {
            get {
                return this.fondyPojisteniZdravotniVerejneField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VysledekHospodareniType VysledekHospodareni {
            get {
                return this.vysledekHospodareniField;
            }
            set {
                this.vysledekHospodareniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
    public partial class castType {
        
        private prostredkyPenezniFondyType prostredkyPenezniFondyField;
        
        private prostredkyPenezniStavPocatekType prostredkyPenezniStavPocatekField;
        
        private prijmyType prijmyField;
        
        private vydajeType vydajeField;
        
        private prostredkyPenezniZmenaStavuType prostredkyPenezniZmenaStavuField;
        
        private prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
        
        public prostredkyPenezniFondyType ProstredkyPenezniFondy {
            get {
                return this.prostredkyPenezniFondyField;
            }
            set {
                this.prostredkyPenezniFondyField = value;
            }
        }
        
        public prostredkyPenezniStavPocatekType ProstredkyPenezniStavPocatek {
            get {
                return this.prostredkyPenezniStavPocatekField;
            }
            set {
                this.prostredkyPenezniStavPocatekField = value;
            }
        }
        
        public prijmyType Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }
        
        public vydajeType Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }
        
        public prostredkyPenezniZmenaStavuType ProstredkyPenezniZmenaStavu {
            get {
                return this.prostredkyPenezniZmenaStavuField;
            }
            set {
                this.prostredkyPenezniZmenaStavuField = value;
            }
        }
        
        public prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy {
            get {
                return this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
            }
            set {
                this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaHodnotaTextType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class PolozkaHodnotaTextType1 {
        
        private FinancniCastkaType hodnotaField;
        
        private DokumentObsahType textField;
        
        public FinancniCastkaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        public DokumentObsahType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
    }
}
