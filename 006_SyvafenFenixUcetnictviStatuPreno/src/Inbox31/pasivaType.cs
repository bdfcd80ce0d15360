namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
    public partial class pasivaType {
        
        private kapitalVlastniSoucetType kapitalVlastniSoucetField;
        
        private jmeniZakladniType jmeniZakladniField;
        
        private rozdilyOcenovaciType rozdilyOcenovaciField;
        
        private fondyKapitaloveOstatniSoucetType fondyKapitaloveOstatniSoucetField;
        
        private fondyKapitaloveOstatniFondProvozniType fondyKapitaloveOstatniFondProvozniField;
        
        private fondyKapitaloveOstatniFondSocialniType fondyKapitaloveOstatniFondSocialniField;
        
        private fondyKapitaloveOstatniFondMajetkuType fondyKapitaloveOstatniFondMajetkuField;
        
        private fondyKapitaloveOstatniFondReprodukceType fondyKapitaloveOstatniFondReprodukceField;
        
        private fondyKapitaloveOstatniFondPrevenceType fondyKapitaloveOstatniFondPrevenceField;
        
        private fondyKapitaloveOstatniFondUhradaPrevenceType fondyKapitaloveOstatniFondUhradaPrevenceField;
        
        private fondyKapitaloveOstatniFondUhradaZprostredkovaniType fondyKapitaloveOstatniFondUhradaZprostredkovaniField;
        
        private fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleType fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField;
        
        private fondyKapitaloveOstatniJineType fondyKapitaloveOstatniJineField;
        
        private fondyZiskOstatniSoucetType fondyZiskOstatniSoucetField;
        
        private zdrojPodilyOsobyOvladaneType zdrojPodilyOsobyOvladaneTypeField;
        
        private fondyJineOstatniType fondyJineOstatniField;
        
        private fondyPojisteniZdravotniVerejneSoucetType fondyPojisteniZdravotniVerejneSoucetField;
        
        private fondyPojisteniZdravotniVerejneZakladniType fondyPojisteniZdravotniVerejneZakladniField;
        
        private fondyPojisteniZdravotniVerejneRezervniType fondyPojisteniZdravotniVerejneRezervniField;
        
        private vysledekHospodareniObdobiMinuleType vysledekHospodareniObdobiMinuleField;
        
        private vysledekHospodareniObdobiBezneUcetniType vysledekHospodareniObdobiBezneUcetniField;
        
        private rezervySoucetType rezervySoucetField;
        
        private veriteleSoucetType veriteleSoucetField;
        
        private zavazkyPojisteniZdravotniVerejneSoucetType zavazkyPojisteniZdravotniVerejneSoucetField;
        
        private zavazkyPojisteniZdravotniVerejnePlatciType zavazkyPojisteniZdravotniVerejnePlatciField;
        
        private zavazkyPojisteniZdravotniVerejnePoskytovateleType zavazkyPojisteniZdravotniVerejnePoskytovateleField;
        
        private zavazkyPojisteniZdravotniVerejnePrerozdeleniType zavazkyPojisteniZdravotniVerejnePrerozdeleniField;
        
        private zavazkyPojisteniZdravotniVerejneFondZajistovaciType zavazkyPojisteniZdravotniVerejneFondZajistovaciField;
        
        private zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniType zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField;
        
        private zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniType zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField;
        
        private zavazkyPojisteniZdravotniVerejneOstatniType zavazkyPojisteniZdravotniVerejneOstatniField;
        
        private zavazkyCennePapiryDluhoveType zavazkyCennePapiryDluhoveField;
        
        private dluhopisySmenitelneType dluhopisySmenitelneField;
        
        private zavazkyInstituceFinancniType zavazkyInstituceFinancniField;
        
        private zavazkyOstatniSoucetType zavazkyOstatniSoucetField;
        
        private dluhyDanoveType dluhyDanoveField;
        
        private dluhyZabezpeceniSocialniType dluhyZabezpeceniSocialniField;
        
        private zavazkyOstatniType zavazkyOstatniField;
        
        private pasivaOstatniSoucetType pasivaOstatniSoucetField;
        
        private rozliseniCasoveSoucetType rozliseniCasoveSoucetField;
        
        private vydajeObdobiPristiType vydajeObdobiPristiField;
        
        private vynosyObdobiPristiType vynosyObdobiPristiField;
        
        private PasivaSoucetType pasivaCelkemField;

        /// <remarks/>
        public kapitalVlastniSoucetType KapitalVlastniSoucet {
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
        public fondyKapitaloveOstatniSoucetType FondyKapitaloveOstatniSoucet {
            get {
                return this.fondyKapitaloveOstatniSoucetField;
            }
            set {
                this.fondyKapitaloveOstatniSoucetField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondProvozniType FondyKapitaloveOstatniFondProvozni {
            get {
                return this.fondyKapitaloveOstatniFondProvozniField;
            }
            set {
                this.fondyKapitaloveOstatniFondProvozniField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondSocialniType FondyKapitaloveOstatniFondSocialni {
            get {
                return this.fondyKapitaloveOstatniFondSocialniField;
            }
            set {
                this.fondyKapitaloveOstatniFondSocialniField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondMajetkuType FondyKapitaloveOstatniFondMajetku {
            get {
                return this.fondyKapitaloveOstatniFondMajetkuField;
            }
            set {
                this.fondyKapitaloveOstatniFondMajetkuField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondReprodukceType FondyKapitaloveOstatniFondReprodukce {
            get {
                return this.fondyKapitaloveOstatniFondReprodukceField;
            }
            set {
                this.fondyKapitaloveOstatniFondReprodukceField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondPrevenceType FondyKapitaloveOstatniFondPrevence {
            get {
                return this.fondyKapitaloveOstatniFondPrevenceField;
            }
            set {
                this.fondyKapitaloveOstatniFondPrevenceField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondUhradaPrevenceType FondyKapitaloveOstatniFondUhradaPrevence {
            get {
                return this.fondyKapitaloveOstatniFondUhradaPrevenceField;
            }
            set {
                this.fondyKapitaloveOstatniFondUhradaPrevenceField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondUhradaZprostredkovaniType FondyKapitaloveOstatniFondUhradaZprostredkovani {
            get {
                return this.fondyKapitaloveOstatniFondUhradaZprostredkovaniField;
            }
            set {
                this.fondyKapitaloveOstatniFondUhradaZprostredkovaniField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleType FondyKapitaloveOstatniFondUhradaProstredkyZamestnavatele {
            get {
                return this.fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField;
            }
            set {
                this.fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleField = value;
            }
        }
        
        /// <remarks/>
        public fondyKapitaloveOstatniJineType FondyKapitaloveOstatniJine {
            get {
                return this.fondyKapitaloveOstatniJineField;
            }
            set {
                this.fondyKapitaloveOstatniJineField = value;
            }
        }
        
        /// <remarks/>
        public fondyZiskOstatniSoucetType FondyZiskOstatniSoucet {
            get {
                return this.fondyZiskOstatniSoucetField;
            }
            set {
                this.fondyZiskOstatniSoucetField = value;
            }
        }
        
        /// <remarks/>
        public zdrojPodilyOsobyOvladaneType ZdrojPodilyOsobyOvladaneType {
            get {
                return this.zdrojPodilyOsobyOvladaneTypeField;
            }
            set {
                this.zdrojPodilyOsobyOvladaneTypeField = value;
            }
        }
        
        /// <remarks/>
        public fondyJineOstatniType FondyJineOstatni {
            get {
                return this.fondyJineOstatniField;
            }
            set {
                this.fondyJineOstatniField = value;
            }
        }
        
        /// <remarks/>
        public fondyPojisteniZdravotniVerejneSoucetType FondyPojisteniZdravotniVerejneSoucet {
            get {
                return this.fondyPojisteniZdravotniVerejneSoucetField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneSoucetField = value;
            }
        }
        
        /// <remarks/>
        public fondyPojisteniZdravotniVerejneZakladniType FondyPojisteniZdravotniVerejneZakladni {
            get {
                return this.fondyPojisteniZdravotniVerejneZakladniField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneZakladniField = value;
            }
        }
        
        /// <remarks/>
        public fondyPojisteniZdravotniVerejneRezervniType FondyPojisteniZdravotniVerejneRezervni {
            get {
                return this.fondyPojisteniZdravotniVerejneRezervniField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneRezervniField = value;
            }
        }
        
        /// <remarks/>
        public vysledekHospodareniObdobiMinuleType VysledekHospodareniObdobiMinule {
            get {
                return this.vysledekHospodareniObdobiMinuleField;
            }
            set {
                this.vysledekHospodareniObdobiMinuleField = value;
            }
        }
        
        /// <remarks/>
        public vysledekHospodareniObdobiBezneUcetniType VysledekHospodareniObdobiBezneUcetni {
            get {
                return this.vysledekHospodareniObdobiBezneUcetniField;
            }
            set {
                this.vysledekHospodareniObdobiBezneUcetniField = value;
            }
        }
        
        /// <remarks/>
        public rezervySoucetType RezervySoucet {
            get {
                return this.rezervySoucetField;
            }
            set {
                this.rezervySoucetField = value;
            }
        }
        
        /// <remarks/>
        public veriteleSoucetType VeriteleSoucet {
            get {
                return this.veriteleSoucetField;
            }
            set {
                this.veriteleSoucetField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejneSoucetType ZavazkyPojisteniZdravotniVerejneSoucet {
            get {
                return this.zavazkyPojisteniZdravotniVerejneSoucetField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejneSoucetField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejnePlatciType ZavazkyPojisteniZdravotniVerejnePlatci {
            get {
                return this.zavazkyPojisteniZdravotniVerejnePlatciField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejnePlatciField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejnePoskytovateleType ZavazkyPojisteniZdravotniVerejnePoskytovatele {
            get {
                return this.zavazkyPojisteniZdravotniVerejnePoskytovateleField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejnePoskytovateleField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejnePrerozdeleniType ZavazkyPojisteniZdravotniVerejnePrerozdeleni {
            get {
                return this.zavazkyPojisteniZdravotniVerejnePrerozdeleniField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejnePrerozdeleniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejneFondZajistovaciType ZavazkyPojisteniZdravotniVerejneFondZajistovaci {
            get {
                return this.zavazkyPojisteniZdravotniVerejneFondZajistovaciField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejneFondZajistovaciField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniType ZavazkyPojisteniZdravotniVerejneSmlouvyMezinarodni {
            get {
                return this.zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniType ZavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivni {
            get {
                return this.zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyPojisteniZdravotniVerejneOstatniType ZavazkyPojisteniZdravotniVerejneOstatni {
            get {
                return this.zavazkyPojisteniZdravotniVerejneOstatniField;
            }
            set {
                this.zavazkyPojisteniZdravotniVerejneOstatniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyCennePapiryDluhoveType ZavazkyCennePapiryDluhove {
            get {
                return this.zavazkyCennePapiryDluhoveField;
            }
            set {
                this.zavazkyCennePapiryDluhoveField = value;
            }
        }
        
        /// <remarks/>
        public dluhopisySmenitelneType DluhopisySmenitelne {
            get {
                return this.dluhopisySmenitelneField;
            }
            set {
                this.dluhopisySmenitelneField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyInstituceFinancniType ZavazkyInstituceFinancni {
            get {
                return this.zavazkyInstituceFinancniField;
            }
            set {
                this.zavazkyInstituceFinancniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyOstatniSoucetType ZavazkyOstatniSoucet {
            get {
                return this.zavazkyOstatniSoucetField;
            }
            set {
                this.zavazkyOstatniSoucetField = value;
            }
        }
        
        /// <remarks/>
        public dluhyDanoveType DluhyDanove {
            get {
                return this.dluhyDanoveField;
            }
            set {
                this.dluhyDanoveField = value;
            }
        }
        
        /// <remarks/>
        public dluhyZabezpeceniSocialniType DluhyZabezpeceniSocialni {
            get {
                return this.dluhyZabezpeceniSocialniField;
            }
            set {
                this.dluhyZabezpeceniSocialniField = value;
            }
        }
        
        /// <remarks/>
        public zavazkyOstatniType ZavazkyOstatni {
            get {
                return this.zavazkyOstatniField;
            }
            set {
                this.zavazkyOstatniField = value;
            }
        }
        
        /// <remarks/>
        public pasivaOstatniSoucetType PasivaOstatniSoucet {
            get {
                return this.pasivaOstatniSoucetField;
            }
            set {
                this.pasivaOstatniSoucetField = value;
            }
        }
        
        /// <remarks/>
        public rozliseniCasoveSoucetType RozliseniCasoveSoucet {
            get {
                return this.rozliseniCasoveSoucetField;
            }
            set {
                this.rozliseniCasoveSoucetField = value;
            }
        }
        
        /// <remarks/>
        public vydajeObdobiPristiType VydajeObdobiPristi {
            get {
                return this.vydajeObdobiPristiField;
            }
            set {
                this.vydajeObdobiPristiField = value;
            }
        }
        
        /// <remarks/>
        public vynosyObdobiPristiType VynosyObdobiPristi {
            get {
                return this.vynosyObdobiPristiField;
            }
            set {
                this.vynosyObdobiPristiField = value;
            }
        }
        
        /// <remarks/>
        public PasivaSoucetType PasivaCelkem {
            get {
                return this.pasivaCelkemField;
            }
            set {
                this.pasivaCelkemField = value;
            }
        }
    }
}
