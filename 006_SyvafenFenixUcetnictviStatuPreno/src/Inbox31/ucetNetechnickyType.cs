namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class ucetNetechnickyType {
        
        private ucetTechnickyMezisoucetType ucetTechnickyMezisoucetField;
        
        private vynosyUmisteniFinancniType vynosyUmisteniFinancniField;
        
        private vynosyPodilyZvlastniUvedeniOsobyOvladaneType vynosyPodilyZvlastniUvedeniOsobyOvladaneField;
        
        private vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneType vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField;
        
        private vynosyPozemkyStavbyType vynosyPozemkyStavbyField;
        
        private vynosyInvesticeOstatniType vynosyInvesticeOstatniField;
        
        private vynosyUmisteniFinancniZmenaHodnotyType vynosyUmisteniFinancniZmenaHodnotyField;
        
        private vynosyUmisteniFinancniRealizaceType vynosyUmisteniFinancniRealizaceField;
        
        private nakladyUmisteniFinancniType nakladyUmisteniFinancniField;
        
        private nakladyUmisteniFinancniSpravaType nakladyUmisteniFinancniSpravaField;
        
        private nakladyUmisteniFinancniZmenaHodnotyType nakladyUmisteniFinancniZmenaHodnotyField;
        
        private nakladyUmisteniFinancniRealizaceType nakladyUmisteniFinancniRealizaceField;
        
        private VynosyUmisteniFinancniPrevodNezivotniPojisteniType vynosyUmisteniFinancniPrevodNezivotniPojisteniField;
        
        private vynosyOstatniType vynosyOstatniField;
        
        private nakladyOstatniType nakladyOstatniField;
        
        private danPrijemType danPrijemField;
        
        private vysledekHospodareniPoZdaneniType vysledekHospodareniPoZdaneniField;
        
        private nakladyMimoradneType nakladyMimoradneField;
        
        private vynosyMimoradneType vynosyMimoradneField;
        
        private daneOstatniNeuvedeneType daneOstatniNeuvedeneField;
        
        private vysledekHospodareniObdobiUcetniType vysledekHospodareniObdobiUcetniField;

        /// <remarks/>
        public ucetTechnickyMezisoucetType UcetTechnickyMezisoucet {
            get {
                return this.ucetTechnickyMezisoucetField;
            }
            set {
                this.ucetTechnickyMezisoucetField = value;
            }
        }
        
        /// <remarks/>
        public vynosyUmisteniFinancniType VynosyUmisteniFinancni {
            get {
                return this.vynosyUmisteniFinancniField;
            }
            set {
                this.vynosyUmisteniFinancniField = value;
            }
        }
        
        /// <remarks/>
        public vynosyPodilyZvlastniUvedeniOsobyOvladaneType VynosyPodilyZvlastniUvedeniOsobyOvladane {
            get {
                return this.vynosyPodilyZvlastniUvedeniOsobyOvladaneField;
            }
            set {
                this.vynosyPodilyZvlastniUvedeniOsobyOvladaneField = value;
            }
        }
        
        /// <remarks/>
        public vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneType VynosyUmisteniOstatniZvlastniUvedeniOsobyOvladane {
            get {
                return this.vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField;
            }
            set {
                this.vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneField = value;
            }
        }
        
        /// <remarks/>
        public vynosyPozemkyStavbyType VynosyPozemkyStavby {
            get {
                return this.vynosyPozemkyStavbyField;
            }
            set {
                this.vynosyPozemkyStavbyField = value;
            }
        }
        
        /// <remarks/>
        public vynosyInvesticeOstatniType VynosyInvesticeOstatni {
            get {
                return this.vynosyInvesticeOstatniField;
            }
            set {
                this.vynosyInvesticeOstatniField = value;
            }
        }
        
        /// <remarks/>
        public vynosyUmisteniFinancniZmenaHodnotyType VynosyUmisteniFinancniZmenaHodnoty {
            get {
                return this.vynosyUmisteniFinancniZmenaHodnotyField;
            }
            set {
                this.vynosyUmisteniFinancniZmenaHodnotyField = value;
            }
        }
        
        /// <remarks/>
        public vynosyUmisteniFinancniRealizaceType VynosyUmisteniFinancniRealizace {
            get {
                return this.vynosyUmisteniFinancniRealizaceField;
            }
            set {
                this.vynosyUmisteniFinancniRealizaceField = value;
            }
        }
        
        /// <remarks/>
        public nakladyUmisteniFinancniType NakladyUmisteniFinancni {
            get {
                return this.nakladyUmisteniFinancniField;
            }
            set {
                this.nakladyUmisteniFinancniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyUmisteniFinancniSpravaType NakladyUmisteniFinancniSprava {
            get {
                return this.nakladyUmisteniFinancniSpravaField;
            }
            set {
                this.nakladyUmisteniFinancniSpravaField = value;
            }
        }
        
        /// <remarks/>
        public nakladyUmisteniFinancniZmenaHodnotyType NakladyUmisteniFinancniZmenaHodnoty {
            get {
                return this.nakladyUmisteniFinancniZmenaHodnotyField;
            }
            set {
                this.nakladyUmisteniFinancniZmenaHodnotyField = value;
            }
        }
        
        /// <remarks/>
        public nakladyUmisteniFinancniRealizaceType NakladyUmisteniFinancniRealizace {
            get {
                return this.nakladyUmisteniFinancniRealizaceField;
            }
            set {
                this.nakladyUmisteniFinancniRealizaceField = value;
            }
        }
        
        /// <remarks/>
        public VynosyUmisteniFinancniPrevodNezivotniPojisteniType VynosyUmisteniFinancniPrevodNezivotniPojisteni {
            get {
                return this.vynosyUmisteniFinancniPrevodNezivotniPojisteniField;
            }
            set {
                this.vynosyUmisteniFinancniPrevodNezivotniPojisteniField = value;
            }
        }
        
        /// <remarks/>
        public vynosyOstatniType VynosyOstatni {
            get {
                return this.vynosyOstatniField;
            }
            set {
                this.vynosyOstatniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyOstatniType NakladyOstatni {
            get {
                return this.nakladyOstatniField;
            }
            set {
                this.nakladyOstatniField = value;
            }
        }
        
        /// <remarks/>
        public danPrijemType DanPrijem {
            get {
                return this.danPrijemField;
            }
            set {
                this.danPrijemField = value;
            }
        }
        
        /// <remarks/>
        public vysledekHospodareniPoZdaneniType VysledekHospodareniPoZdaneni {
            get {
                return this.vysledekHospodareniPoZdaneniField;
            }
            set {
                this.vysledekHospodareniPoZdaneniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyMimoradneType NakladyMimoradne {
            get {
                return this.nakladyMimoradneField;
            }
            set {
                this.nakladyMimoradneField = value;
            }
        }
        
        /// <remarks/>
        public vynosyMimoradneType VynosyMimoradne {
            get {
                return this.vynosyMimoradneField;
            }
            set {
                this.vynosyMimoradneField = value;
            }
        }
        
        /// <remarks/>
        public daneOstatniNeuvedeneType DaneOstatniNeuvedene {
            get {
                return this.daneOstatniNeuvedeneField;
            }
            set {
                this.daneOstatniNeuvedeneField = value;
            }
        }
        
        /// <remarks/>
        public vysledekHospodareniObdobiUcetniType VysledekHospodareniObdobiUcetni {
            get {
                return this.vysledekHospodareniObdobiUcetniField;
            }
            set {
                this.vysledekHospodareniObdobiUcetniField = value;
            }
        }
    }
}
