namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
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
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public KapitalVlastniSoucetType KapitalVlastniSoucet {
            get {
                return this.kapitalVlastniSoucetField;
            }
            set {
                this.kapitalVlastniSoucetField = value;
            }
        }
        
        /// <remarks/>
        public jmeniZakladniType JmeniZakladni {
            get {
                return this.jmeniZakladniField;
            }
            set {
                this.jmeniZakladniField = value;
            }
        }
        
        /// <remarks/>
        public rozdilyOcenovaciType RozdilyOcenovaci {
            get {
                return this.rozdilyOcenovaciField;
            }
            set {
                this.rozdilyOcenovaciField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniType FondyKapitaloveOstatni {
            get {
                return this.fondyKapitaloveOstatniField;
            }
            set {
                this.fondyKapitaloveOstatniField = value;
            }
        }
        
        /// <remarks/>
        public fondyZiskOstatniType FondyZiskOstatni {
            get {
                return this.fondyZiskOstatniField;
            }
            set {
                this.fondyZiskOstatniField = value;
            }
        }
        
        /// <remarks/>
        public fondyPojisteniZdravotniVerejneType FondyPojisteniZdravotniVerejne {
            get {
                return this.fondyPojisteniZdravotniVerejneField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneField = value;
            }
        }
        
        /// <remarks/>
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
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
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
        
        /// <remarks/>
        public decimal PocetZamestnancuRozpocetSchvaleny {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuRozpocetSchvalenyEUFM {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyEUFMField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuRozpocetPoZmenachPrumer {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachPrumerField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachPrumerField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuRozpocetPoZmenachEUFM {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachEUFMField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostPrumer {
            get {
                return this.pocetZamestnancuSkutecnostPrumerField;
            }
            set {
                this.pocetZamestnancuSkutecnostPrumerField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostLimitRegulaceEUFM {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostLimitRegulaceOstatni {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestancuSkutecnostUvazkyPocet {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetField = value;
            }
        }
        
        /// <remarks/>
        public decimal PocetZamestancuSkutecnostUvazkyPocetEUFM {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetEUFMField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetEUFMField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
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
        
        /// <remarks/>
        public prostredkyPenezniFondyType ProstredkyPenezniFondy {
            get {
                return this.prostredkyPenezniFondyField;
            }
            set {
                this.prostredkyPenezniFondyField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniStavPocatekType ProstredkyPenezniStavPocatek {
            get {
                return this.prostredkyPenezniStavPocatekField;
            }
            set {
                this.prostredkyPenezniStavPocatekField = value;
            }
        }
        
        /// <remarks/>
        public prijmyType Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }
        
        /// <remarks/>
        public vydajeType Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniZmenaStavuType ProstredkyPenezniZmenaStavu {
            get {
                return this.prostredkyPenezniZmenaStavuField;
            }
            set {
                this.prostredkyPenezniZmenaStavuField = value;
            }
        }
        
        /// <remarks/>
        public prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy {
            get {
                return this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
            }
            set {
                this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public partial class Cast1RadekType {
        
        private PolozkaPAPType polozkaCisloField;
        
        private FinancniCastkaType sloupec01Field;
        
        private FinancniCastkaType sloupec02Field;
        
        private FinancniCastkaType sloupec03Field;
        
        private FinancniCastkaType sloupec04Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec01 {
            get {
                return this.sloupec01Field;
            }
            set {
                this.sloupec01Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec02 {
            get {
                return this.sloupec02Field;
            }
            set {
                this.sloupec02Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec03 {
            get {
                return this.sloupec03Field;
            }
            set {
                this.sloupec03Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec04 {
            get {
                return this.sloupec04Field;
            }
            set {
                this.sloupec04Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="PolozkaHodnotaTextType", Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class PolozkaHodnotaTextType1 {
        
        private FinancniCastkaType hodnotaField;
        
        private DokumentObsahType textField;
        
        /// <remarks/>
        public FinancniCastkaType Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        /// <remarks/>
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
