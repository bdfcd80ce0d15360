namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class polozkaA4Type {
        
        private MajetekJednotkaUcetniSoucetType majetekJednotkaUcetniSoucetField;

        private MajetekNehmotnyDlouhodobyDrobnyJinyType majetekNehmotnyDlouhodobyDrobnyJinyField;

        private MajetekHmotnyDlouhodobyDrobnyJinyType majetekHmotnyDlouhodobyDrobnyJinyField;

        private MajetekOstatniType majetekOstatniField;

        private PohledavkyZavazkyOdepsaneSoucetType pohledavkyZavazkyOdepsaneSoucetField;

        private PohledavkyVyrazeneType pohledavkyOdepsaneField;

        private pohledavkyOdepsanePojistneDluzneType pohledavkyOdepsanePojistneDluzneField;

        private pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField;

        private pohledavkyOdepsaneOstatniType pohledavkyOdepsaneOstatniField;

        private ZavazkyVyrazeneType zavazkyOdepsaneField;

        private PohledavkyPodmineneUzivaniMajetkuJineSoucetType pohledavkyPodmineneUzivaniMajetkuJineSoucetField;

        private PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField;

        private PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField;

        private PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField;

        private PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField;

        private PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField;

        private PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField;

        private PohledavkyPodmineneDalsiSoucetType pohledavkyPodmineneDalsiSoucetField;

        private PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField;

        private PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField;

        private PohledavkyPodmineneKratkodobeSmlouvyJineType pohledavkyPodmineneKratkodobeSmlouvyJineField;

        private PohledavkyPodmineneDlouhodobeSmlouvyJineType pohledavkyPodmineneDlouhodobeSmlouvyJineField;

        private PohledavkyKratkodobeVztahProstredkyEUType pohledavkyKratkodobeVztahProstredkyEUField;

        private PohledavkyDlouhodobeVztahProstredkyEUType pohledavkyDlouhodobeVztahProstredkyEUField;

        private PohledavkyPodmineneKratkodobeZdrojeJineType pohledavkyPodmineneKratkodobeZdrojeJineField;

        private PohledavkyPodmineneDlouhodobeZdrojeJineType pohledavkyPodmineneDlouhodobeZdrojeJineField;

        private UhradyPohledavekPodmineneKratkodobeType uhradyPohledavekPodmineneKratkodobeField;

        private UhradyPohledavekPodmineneDlouhodobeType uhradyPohledavekPodmineneDlouhodobeField;

        private PohledavkyPodmineneKratkodobeRizeniType pohledavkyPodmineneKratkodobeRizeniField;

        private PohledavkyPodmineneDlouhodobeRizeniType pohledavkyPodmineneDlouhodobeRizeniField;

        private AktivaPodminenaKratkodobaOstatniType aktivaPodminenaKratkodobaOstatniField;

        private AktivaPodminenaDlouhodobaOstatniType aktivaPodminenaDlouhodobaOstatniField;

        private ZavazkyPodmineneKratkodobeMajetekCiziSoucetType zavazkyPodmineneKratkodobeMajetekCiziSoucetField;

        private ZavazkyPodmineneKratkodobeLeasingType zavazkyPodmineneKratkodobeLeasingField;

        private ZavazkyPodmineneDlouhodobeLeasingType zavazkyPodmineneDlouhodobeLeasingField;

        private ZavazkyPodmineneKratkodobeMajetekCiziJineType zavazkyPodmineneKratkodobeMajetekCiziJineField;

        private ZavazkyPodmineneDlouhodobeMajetekCiziJineType zavazkyPodmineneDlouhodobeMajetekCiziJineField;

        private ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType zavazkyPodmineneKratkodobeMajetekCiziVypujckaField;

        private ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField;

        private ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField;

        private ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField;

        private ZavazkyPodmineneDalsiSoucetType zavazkyPodmineneDalsiSoucetField;

        private ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField;

        private ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField;

        private ZavazkyPodmineneKratkodobeSmlouvyJineType zavazkyPodmineneKratkodobeSmlouvyJineField;

        private ZavazkyPodmineneDlouhodobeSmlouvyJineType zavazkyPodmineneDlouhodobeSmlouvyJineField;

        private ZavazkyPodmineneKratkodobeZahraniciType zavazkyPodmineneKratkodobeEUField;

        private ZavazkyPodmineneDlouhodobeZahraniciType zavazkyPodmineneDlouhodobeEUField;

        private ZavazkyPodmineneKratkodobePredpisyPravniType zavazkyPodmineneKratkodobePredpisyPravniField;

        private ZavazkyPodmineneDlouhodobePredpisyPravniType zavazkyPodmineneDlouhodobePredpisyPravniField;

        private ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType zavazkyPodmineneKratkodobeZajisteniPoskytnutaField;

        private ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField;

        private ZavazkyPodmineneKratkodobeRizeniType zavazkyPodmineneKratkodobeRizeniField;

        private ZavazkyPodmineneDlouhodobeRizeniType zavazkyPodmineneDlouhodobeRizeniField;

        private PasivaPodminenaKratkodobaOstatniType pasivaPodminenaKratkodobaOstatniField;

        private PasivaPodminenaDlouhodobaOstatniType pasivaPodminenaDlouhodobaOstatniField;

        private UcetVyrovnavaciSoucetType ucetVyrovnavaciSoucetField;

        private UcetVyrovnavaciUctyPodrozvahoveType ucetVyrovnavaciUctyPodrozvahoveField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public MajetekJednotkaUcetniSoucetType MajetekJednotkaUcetniSoucet {
            get {
                return this.majetekJednotkaUcetniSoucetField;
            }
            set {
                this.majetekJednotkaUcetniSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public MajetekNehmotnyDlouhodobyDrobnyJinyType MajetekNehmotnyDlouhodobyDrobnyJiny {
            get {
                return this.majetekNehmotnyDlouhodobyDrobnyJinyField;
            }
            set {
                this.majetekNehmotnyDlouhodobyDrobnyJinyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public MajetekHmotnyDlouhodobyDrobnyJinyType MajetekHmotnyDlouhodobyDrobnyJiny {
            get {
                return this.majetekHmotnyDlouhodobyDrobnyJinyField;
            }
            set {
                this.majetekHmotnyDlouhodobyDrobnyJinyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public MajetekOstatniType MajetekOstatni {
            get {
                return this.majetekOstatniField;
            }
            set {
                this.majetekOstatniField = value;
            }
        }
        
        /// <remarks/>
        public PohledavkyZavazkyOdepsaneSoucetType PohledavkyZavazkyOdepsaneSoucet {
            get {
                return this.pohledavkyZavazkyOdepsaneSoucetField;
            }
            set {
                this.pohledavkyZavazkyOdepsaneSoucetField = value;
            }
        }
        
        /// <remarks/>
        public PohledavkyVyrazeneType PohledavkyOdepsane {
            get {
                return this.pohledavkyOdepsaneField;
            }
            set {
                this.pohledavkyOdepsaneField = value;
            }
        }
        
        /// <remarks/>
        public pohledavkyOdepsanePojistneDluzneType PohledavkyOdepsanePojistneDluzne {
            get {
                return this.pohledavkyOdepsanePojistneDluzneField;
            }
            set {
                this.pohledavkyOdepsanePojistneDluzneField = value;
            }
        }
        
        /// <remarks/>
        public pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType PohledavkyOdepsaneSankcePojisteniZdravotniVerejne {
            get {
                return this.pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField;
            }
            set {
                this.pohledavkyOdepsaneSankcePojisteniZdravotniVerejneField = value;
            }
        }
        
        /// <remarks/>
        public pohledavkyOdepsaneOstatniType PohledavkyOdepsaneOstatni {
            get {
                return this.pohledavkyOdepsaneOstatniField;
            }
            set {
                this.pohledavkyOdepsaneOstatniField = value;
            }
        }
        
        /// <remarks/>
        public ZavazkyVyrazeneType ZavazkyOdepsane {
            get {
                return this.zavazkyOdepsaneField;
            }
            set {
                this.zavazkyOdepsaneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneUzivaniMajetkuJineSoucetType PohledavkyPodmineneUzivaniMajetkuJineSoucet {
            get {
                return this.pohledavkyPodmineneUzivaniMajetkuJineSoucetField;
            }
            set {
                this.pohledavkyPodmineneUzivaniMajetkuJineSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatne {
            get {
                return this.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatne {
            get {
                return this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujcka {
            get {
                return this.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujcka {
            get {
                return this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType PohledavkyPodmineneKratkodobeUzivaniMajetkuJine {
            get {
                return this.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeUzivaniMajetkuJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType PohledavkyPodmineneDlouhodobeUzivaniMajetkuJine {
            get {
                return this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeUzivaniMajetkuJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDalsiSoucetType PohledavkyPodmineneDalsiSoucet {
            get {
                return this.pohledavkyPodmineneDalsiSoucetField;
            }
            set {
                this.pohledavkyPodmineneDalsiSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodoby {
            get {
                return this.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodoby {
            get {
                return this.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeSmlouvyJineType PohledavkyPodmineneKratkodobeSmlouvyJine {
            get {
                return this.pohledavkyPodmineneKratkodobeSmlouvyJineField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeSmlouvyJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeSmlouvyJineType PohledavkyPodmineneDlouhodobeSmlouvyJine {
            get {
                return this.pohledavkyPodmineneDlouhodobeSmlouvyJineField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeSmlouvyJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyKratkodobeVztahProstredkyEUType PohledavkyKratkodobeVztahProstredkyEU {
            get {
                return this.pohledavkyKratkodobeVztahProstredkyEUField;
            }
            set {
                this.pohledavkyKratkodobeVztahProstredkyEUField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyDlouhodobeVztahProstredkyEUType PohledavkyDlouhodobeVztahProstredkyEU {
            get {
                return this.pohledavkyDlouhodobeVztahProstredkyEUField;
            }
            set {
                this.pohledavkyDlouhodobeVztahProstredkyEUField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeZdrojeJineType PohledavkyPodmineneKratkodobeZdrojeJine {
            get {
                return this.pohledavkyPodmineneKratkodobeZdrojeJineField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeZdrojeJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeZdrojeJineType PohledavkyPodmineneDlouhodobeZdrojeJine {
            get {
                return this.pohledavkyPodmineneDlouhodobeZdrojeJineField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeZdrojeJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public UhradyPohledavekPodmineneKratkodobeType UhradyPohledavekPodmineneKratkodobe {
            get {
                return this.uhradyPohledavekPodmineneKratkodobeField;
            }
            set {
                this.uhradyPohledavekPodmineneKratkodobeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public UhradyPohledavekPodmineneDlouhodobeType UhradyPohledavekPodmineneDlouhodobe {
            get {
                return this.uhradyPohledavekPodmineneDlouhodobeField;
            }
            set {
                this.uhradyPohledavekPodmineneDlouhodobeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneKratkodobeRizeniType PohledavkyPodmineneKratkodobeRizeni {
            get {
                return this.pohledavkyPodmineneKratkodobeRizeniField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeRizeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeRizeniType PohledavkyPodmineneDlouhodobeRizeni {
            get {
                return this.pohledavkyPodmineneDlouhodobeRizeniField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeRizeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public AktivaPodminenaKratkodobaOstatniType AktivaPodminenaKratkodobaOstatni {
            get {
                return this.aktivaPodminenaKratkodobaOstatniField;
            }
            set {
                this.aktivaPodminenaKratkodobaOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public AktivaPodminenaDlouhodobaOstatniType AktivaPodminenaDlouhodobaOstatni {
            get {
                return this.aktivaPodminenaDlouhodobaOstatniField;
            }
            set {
                this.aktivaPodminenaDlouhodobaOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeMajetekCiziSoucetType ZavazkyPodmineneKratkodobeMajetekCiziSoucet {
            get {
                return this.zavazkyPodmineneKratkodobeMajetekCiziSoucetField;
            }
            set {
                this.zavazkyPodmineneKratkodobeMajetekCiziSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeLeasingType ZavazkyPodmineneKratkodobeLeasing {
            get {
                return this.zavazkyPodmineneKratkodobeLeasingField;
            }
            set {
                this.zavazkyPodmineneKratkodobeLeasingField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeLeasingType ZavazkyPodmineneDlouhodobeLeasing {
            get {
                return this.zavazkyPodmineneDlouhodobeLeasingField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeLeasingField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeMajetekCiziJineType ZavazkyPodmineneKratkodobeMajetekCiziJine {
            get {
                return this.zavazkyPodmineneKratkodobeMajetekCiziJineField;
            }
            set {
                this.zavazkyPodmineneKratkodobeMajetekCiziJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeMajetekCiziJineType ZavazkyPodmineneDlouhodobeMajetekCiziJine {
            get {
                return this.zavazkyPodmineneDlouhodobeMajetekCiziJineField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeMajetekCiziJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType ZavazkyPodmineneKratkodobeMajetekCiziVypujcka {
            get {
                return this.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField;
            }
            set {
                this.zavazkyPodmineneKratkodobeMajetekCiziVypujckaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType ZavazkyPodmineneDlouhodobeMajetekCiziVypujcka {
            get {
                return this.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravni {
            get {
                return this.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField;
            }
            set {
                this.zavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravni {
            get {
                return this.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDalsiSoucetType ZavazkyPodmineneDalsiSoucet {
            get {
                return this.zavazkyPodmineneDalsiSoucetField;
            }
            set {
                this.zavazkyPodmineneDalsiSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodoby {
            get {
                return this.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField;
            }
            set {
                this.zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodoby {
            get {
                return this.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeSmlouvyJineType ZavazkyPodmineneKratkodobeSmlouvyJine {
            get {
                return this.zavazkyPodmineneKratkodobeSmlouvyJineField;
            }
            set {
                this.zavazkyPodmineneKratkodobeSmlouvyJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeSmlouvyJineType ZavazkyPodmineneDlouhodobeSmlouvyJine {
            get {
                return this.zavazkyPodmineneDlouhodobeSmlouvyJineField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeSmlouvyJineField = value;
            }
        }
        
        /// <remarks/>
        public ZavazkyPodmineneKratkodobeZahraniciType ZavazkyPodmineneKratkodobeEU {
            get {
                return this.zavazkyPodmineneKratkodobeEUField;
            }
            set {
                this.zavazkyPodmineneKratkodobeEUField = value;
            }
        }
        
        /// <remarks/>
        public ZavazkyPodmineneDlouhodobeZahraniciType ZavazkyPodmineneDlouhodobeEU {
            get {
                return this.zavazkyPodmineneDlouhodobeEUField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeEUField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobePredpisyPravniType ZavazkyPodmineneKratkodobePredpisyPravni {
            get {
                return this.zavazkyPodmineneKratkodobePredpisyPravniField;
            }
            set {
                this.zavazkyPodmineneKratkodobePredpisyPravniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobePredpisyPravniType ZavazkyPodmineneDlouhodobePredpisyPravni {
            get {
                return this.zavazkyPodmineneDlouhodobePredpisyPravniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobePredpisyPravniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType ZavazkyPodmineneKratkodobeZajisteniPoskytnuta {
            get {
                return this.zavazkyPodmineneKratkodobeZajisteniPoskytnutaField;
            }
            set {
                this.zavazkyPodmineneKratkodobeZajisteniPoskytnutaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType ZavazkyPodmineneDlouhodobeZajisteniPoskytnuta {
            get {
                return this.zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeZajisteniPoskytnutaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeRizeniType ZavazkyPodmineneKratkodobeRizeni {
            get {
                return this.zavazkyPodmineneKratkodobeRizeniField;
            }
            set {
                this.zavazkyPodmineneKratkodobeRizeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeRizeniType ZavazkyPodmineneDlouhodobeRizeni {
            get {
                return this.zavazkyPodmineneDlouhodobeRizeniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeRizeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PasivaPodminenaKratkodobaOstatniType PasivaPodminenaKratkodobaOstatni {
            get {
                return this.pasivaPodminenaKratkodobaOstatniField;
            }
            set {
                this.pasivaPodminenaKratkodobaOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PasivaPodminenaDlouhodobaOstatniType PasivaPodminenaDlouhodobaOstatni {
            get {
                return this.pasivaPodminenaDlouhodobaOstatniField;
            }
            set {
                this.pasivaPodminenaDlouhodobaOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public UcetVyrovnavaciSoucetType UcetVyrovnavaciSoucet {
            get {
                return this.ucetVyrovnavaciSoucetField;
            }
            set {
                this.ucetVyrovnavaciSoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public UcetVyrovnavaciUctyPodrozvahoveType UcetVyrovnavaciUctyPodrozvahove {
            get {
                return this.ucetVyrovnavaciUctyPodrozvahoveField;
            }
            set {
                this.ucetVyrovnavaciUctyPodrozvahoveField = value;
            }
        }
    }
}
