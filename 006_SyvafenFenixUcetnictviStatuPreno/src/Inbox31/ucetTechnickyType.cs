namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class ucetTechnickyType {
        
        private pojistneZaslouzeneOcisteneType pojistneZaslouzeneOcisteneField;
        
        private pojistneHrubePredepsaneType pojistneHrubePredepsaneField;
        
        private pojistnePostoupeneType pojistnePostoupeneField;
        
        private zmenaStavuHrubeVyseRezervyType zmenaStavuHrubeVyseRezervyField;
        
        private zmenaStavuRezervyZajistovateleType zmenaStavuRezervyZajistovateleField;
        
        private vynosyUmisteniFinancniPrevodType vynosyUmisteniFinancniPrevodField;
        
        private vynosyTechnickeOstatniType vynosyTechnickeOstatniField;
        
        private nakladyPlneniPojistnaOcistenaType nakladyPlneniPojistnaOcistenaField;
        
        private nakladyPlneniPojistnaType nakladyPlneniPojistnaField;
        
        private nakladyPlneniPojistnaHrubaType nakladyPlneniPojistnaHrubaField;
        
        private nakladyPlneniPojistnaZajistovateleType nakladyPlneniPojistnaZajistovateleField;
        
        private nakladyRezervaZmenyStavuPojistnaPlneniType nakladyRezervaZmenyStavuPojistnaPlneniField;
        
        private nakladyRezervaZmenyStavuPojistnaPlneniHrubaType nakladyRezervaZmenyStavuPojistnaPlneniHrubaField;
        
        private nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelType nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField;
        
        private zmenyStavuRezervyOstatniTechnickeOcisteneType zmenyStavuRezervyOstatniTechnickeOcisteneField;
        
        private premieType premieField;
        
        private nakladyProvozniCisteType nakladyProvozniCisteField;
        
        private nakladyProvozniCisteSmlouvyType nakladyProvozniCisteSmlouvyField;
        
        private nakladyProvozniCisteZmenaStavuType nakladyProvozniCisteZmenaStavuField;
        
        private nakladyProvozniCisteRezieSpravniType nakladyProvozniCisteRezieSpravniField;
        
        private nakladyProvozniCisteProvizePodilyType nakladyProvozniCisteProvizePodilyField;
        
        private nakladyTechnickeOstatniType nakladyTechnickeOstatniField;
        
        private zmenaStavuRezervaVyrovnavaciType zmenaStavuRezervaVyrovnavaciField;
        
        private ucetTechnickyMezisoucetType ucetTechnickyMezisoucetField;

        /// <remarks/>
        public pojistneZaslouzeneOcisteneType PojistneZaslouzeneOcistene {
            get {
                return this.pojistneZaslouzeneOcisteneField;
            }
            set {
                this.pojistneZaslouzeneOcisteneField = value;
            }
        }
        
        /// <remarks/>
        public pojistneHrubePredepsaneType PojistneHrubePredepsane {
            get {
                return this.pojistneHrubePredepsaneField;
            }
            set {
                this.pojistneHrubePredepsaneField = value;
            }
        }
        
        /// <remarks/>
        public pojistnePostoupeneType PojistnePostoupene {
            get {
                return this.pojistnePostoupeneField;
            }
            set {
                this.pojistnePostoupeneField = value;
            }
        }
        
        /// <remarks/>
        public zmenaStavuHrubeVyseRezervyType ZmenaStavuHrubeVyseRezervy {
            get {
                return this.zmenaStavuHrubeVyseRezervyField;
            }
            set {
                this.zmenaStavuHrubeVyseRezervyField = value;
            }
        }
        
        /// <remarks/>
        public zmenaStavuRezervyZajistovateleType ZmenaStavuRezervyZajistovatele {
            get {
                return this.zmenaStavuRezervyZajistovateleField;
            }
            set {
                this.zmenaStavuRezervyZajistovateleField = value;
            }
        }
        
        /// <remarks/>
        public vynosyUmisteniFinancniPrevodType VynosyUmisteniFinancniPrevod {
            get {
                return this.vynosyUmisteniFinancniPrevodField;
            }
            set {
                this.vynosyUmisteniFinancniPrevodField = value;
            }
        }
        
        /// <remarks/>
        public vynosyTechnickeOstatniType VynosyTechnickeOstatni {
            get {
                return this.vynosyTechnickeOstatniField;
            }
            set {
                this.vynosyTechnickeOstatniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyPlneniPojistnaOcistenaType NakladyPlneniPojistnaOcistena {
            get {
                return this.nakladyPlneniPojistnaOcistenaField;
            }
            set {
                this.nakladyPlneniPojistnaOcistenaField = value;
            }
        }
        
        /// <remarks/>
        public nakladyPlneniPojistnaType NakladyPlneniPojistna {
            get {
                return this.nakladyPlneniPojistnaField;
            }
            set {
                this.nakladyPlneniPojistnaField = value;
            }
        }
        
        /// <remarks/>
        public nakladyPlneniPojistnaHrubaType NakladyPlneniPojistnaHruba {
            get {
                return this.nakladyPlneniPojistnaHrubaField;
            }
            set {
                this.nakladyPlneniPojistnaHrubaField = value;
            }
        }
        
        /// <remarks/>
        public nakladyPlneniPojistnaZajistovateleType NakladyPlneniPojistnaZajistovatele {
            get {
                return this.nakladyPlneniPojistnaZajistovateleField;
            }
            set {
                this.nakladyPlneniPojistnaZajistovateleField = value;
            }
        }
        
        /// <remarks/>
        public nakladyRezervaZmenyStavuPojistnaPlneniType NakladyRezervaZmenyStavuPojistnaPlneni {
            get {
                return this.nakladyRezervaZmenyStavuPojistnaPlneniField;
            }
            set {
                this.nakladyRezervaZmenyStavuPojistnaPlneniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyRezervaZmenyStavuPojistnaPlneniHrubaType NakladyRezervaZmenyStavuPojistnaPlneniHruba {
            get {
                return this.nakladyRezervaZmenyStavuPojistnaPlneniHrubaField;
            }
            set {
                this.nakladyRezervaZmenyStavuPojistnaPlneniHrubaField = value;
            }
        }
        
        /// <remarks/>
        public nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelType NakladyRezervaZmenyStavuPojistnaPlneniZajistovatel {
            get {
                return this.nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField;
            }
            set {
                this.nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelField = value;
            }
        }
        
        /// <remarks/>
        public zmenyStavuRezervyOstatniTechnickeOcisteneType ZmenyStavuRezervyOstatniTechnickeOcistene {
            get {
                return this.zmenyStavuRezervyOstatniTechnickeOcisteneField;
            }
            set {
                this.zmenyStavuRezervyOstatniTechnickeOcisteneField = value;
            }
        }
        
        /// <remarks/>
        public premieType Premie {
            get {
                return this.premieField;
            }
            set {
                this.premieField = value;
            }
        }
        
        /// <remarks/>
        public nakladyProvozniCisteType NakladyProvozniCiste {
            get {
                return this.nakladyProvozniCisteField;
            }
            set {
                this.nakladyProvozniCisteField = value;
            }
        }
        
        /// <remarks/>
        public nakladyProvozniCisteSmlouvyType NakladyProvozniCisteSmlouvy {
            get {
                return this.nakladyProvozniCisteSmlouvyField;
            }
            set {
                this.nakladyProvozniCisteSmlouvyField = value;
            }
        }
        
        /// <remarks/>
        public nakladyProvozniCisteZmenaStavuType NakladyProvozniCisteZmenaStavu {
            get {
                return this.nakladyProvozniCisteZmenaStavuField;
            }
            set {
                this.nakladyProvozniCisteZmenaStavuField = value;
            }
        }
        
        /// <remarks/>
        public nakladyProvozniCisteRezieSpravniType NakladyProvozniCisteRezieSpravni {
            get {
                return this.nakladyProvozniCisteRezieSpravniField;
            }
            set {
                this.nakladyProvozniCisteRezieSpravniField = value;
            }
        }
        
        /// <remarks/>
        public nakladyProvozniCisteProvizePodilyType NakladyProvozniCisteProvizePodily {
            get {
                return this.nakladyProvozniCisteProvizePodilyField;
            }
            set {
                this.nakladyProvozniCisteProvizePodilyField = value;
            }
        }
        
        /// <remarks/>
        public nakladyTechnickeOstatniType NakladyTechnickeOstatni {
            get {
                return this.nakladyTechnickeOstatniField;
            }
            set {
                this.nakladyTechnickeOstatniField = value;
            }
        }
        
        /// <remarks/>
        public zmenaStavuRezervaVyrovnavaciType ZmenaStavuRezervaVyrovnavaci {
            get {
                return this.zmenaStavuRezervaVyrovnavaciField;
            }
            set {
                this.zmenaStavuRezervaVyrovnavaciField = value;
            }
        }
        
        /// <remarks/>
        public ucetTechnickyMezisoucetType UcetTechnickyMezisoucet {
            get {
                return this.ucetTechnickyMezisoucetField;
            }
            set {
                this.ucetTechnickyMezisoucetField = value;
            }
        }
    }
}
