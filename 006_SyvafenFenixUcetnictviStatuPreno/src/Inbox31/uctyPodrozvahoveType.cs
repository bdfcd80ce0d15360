using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public class uctyPodrozvahoveType {
        
        private MajetekJednotkaUcetniSoucetType majetekJednotkaUcetniSoucetField;
        
        private MajetekNehmotnyDlouhodobyDrobnyJinyType majetekNehmotnyDlouhodobyDrobnyJinyField;
        
        private MajetekHmotnyDlouhodobyDrobnyJinyType majetekHmotnyDlouhodobyDrobnyJinyField;
        
        private PohledavkyVyrazeneType pohledavkyVyrazeneField;
        
        private ZavazkyVyrazeneType zavazkyVyrazeneField;
        
        private MajetekOstatniType majetekOstatniField;
        
        private PohledavkyZavazkyKratkodobeTransferySoucetType pohledavkyZavazkyKratkodobeTransferySoucetField;
        
        private PohledavkyKratkodobePodmineneTransferyPredfinancovaniType pohledavkyKratkodobePodmineneTransferyPredfinancovaniField;
        
        private ZavazkyKratkodobePodmineneTransferyPredfinancovaniType zavazkyKratkodobePodmineneTransferyPredfinancovaniField;
        
        private PohledavkyKratkodobePodmineneTransferyZahraniciType pohledavkyKratkodobePodmineneTransferyZahraniciField;
        
        private ZavazkyKratkodobePodmineneTransferyZahraniciType zavazkyKratkodobePodmineneTransferyZahraniciField;
        
        private PohledavkyKratkodobePodmineneTransferyOstatniType pohledavkyKratkodobePodmineneTransferyOstatniField;
        
        private ZavazkyKratkodobePodmineneTransferyOstatniType zavazkyKratkodobePodmineneTransferyOstatniField;
        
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
        
        private PohledavkyPodmineneKratkodobeDaneSdileneType pohledavkyPodmineneKratkodobeDaneSdileneField;
        
        private PohledavkyPodmineneDlouhodobeDaneSdileneType pohledavkyPodmineneDlouhodobeDaneSdileneField;
        
        private PohledavkyPodmineneKratkodobeZdrojeJineType pohledavkyPodmineneKratkodobeZdrojeJineField;
        
        private PohledavkyPodmineneDlouhodobeZdrojeJineType pohledavkyPodmineneDlouhodobeZdrojeJineField;
        
        private UhradyPohledavekPodmineneKratkodobeType uhradyPohledavekPodmineneKratkodobeField;
        
        private UhradyPohledavekPodmineneDlouhodobeType uhradyPohledavekPodmineneDlouhodobeField;
        
        private PohledavkyPodmineneKratkodobeRizeniType pohledavkyPodmineneKratkodobeRizeniField;
        
        private PohledavkyPodmineneDlouhodobeRizeniType pohledavkyPodmineneDlouhodobeRizeniField;
        
        private PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField;
        
        private PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField;
        
        private ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType zavazkyDlouhodobePodmineneTransferyPredfinancovaniField;
        
        private PohledavkyDlouhodobePodmineneTransferyZahraniciType pohledavkyDlouhodobePodmineneTransferyZahraniciField;
        
        private ZavazkyDlouhodobePodmineneTransferyZahraniciType zavazkyDlouhodobePodmineneTransferyZahraniciField;
        
        private PohledavkyDlouhodobePodmineneTransferyOstatniType pohledavkyDlouhodobePodmineneTransferyOstatniField;
        
        private ZavazkyDlouhodobePodmineneTransferyOstatniType zavazkyDlouhodobePodmineneTransferyOstatniField;
        
        private ZavazkyPodmineneKratkodobeMajetekCiziSoucetType zavazkyPodmineneKratkodobeMajetekCiziSoucetField;
        
        private ZavazkyPodmineneKratkodobeLeasingType zavazkyPodmineneKratkodobeLeasingOperativniField;
        
        private ZavazkyPodmineneDlouhodobeLeasingType zavazkyPodmineneDlouhodobeLeasingOperativniField;
        
        private ZavazkyPodmineneKratkodobeLeasingType zavazkyPodmineneKratkodobeLeasingFinancniField;
        
        private ZavazkyPodmineneDlouhodobeLeasingType zavazkyPodmineneDlouhodobeLeasingFinancniField;
        
        private ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType zavazkyPodmineneKratkodobeMajetekCiziVypujckaField;
        
        private ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType zavazkyPodmineneDlouhodobeMajetekCiziVypujckaField;
        
        private ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField;
        
        private ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField;
        
        private ZavazkyPodmineneDalsiSoucetType zavazkyPodmineneDalsiSoucetField;
        
        private ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType zavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyField;
        
        private ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType zavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyField;
        
        private ZavazkyPodmineneKratkodobeSmlouvyJineType zavazkyPodmineneKratkodobeSmlouvyJineField;
        
        private ZavazkyPodmineneDlouhodobeSmlouvyJineType zavazkyPodmineneDlouhodobeSmlouvyJineField;
        
        private ZavazkyPodmineneKratkodobePredpisyPravniType zavazkyPodmineneKratkodobePredpisyPravniField;
        
        private ZavazkyPodmineneDlouhodobePredpisyPravniType zavazkyPodmineneDlouhodobePredpisyPravniField;
        
        private ZavazkyPodmineneKratkodobeGaranceJednorazoveType zavazkyPodmineneKratkodobeGaranceJednorazoveField;
        
        private ZavazkyPodmineneDlouhodobeGaranceJednorazoveType zavazkyPodmineneDlouhodobeGaranceJednorazoveField;
        
        private ZavazkyPodmineneKratkodobeGaranceOstatniType zavazkyPodmineneKratkodobeGaranceOstatniField;
        
        private ZavazkyPodmineneDlouhodobeGaranceOstatniType zavazkyPodmineneDlouhodobeGaranceOstatniField;
        
        private ZavazkyPodmineneKratkodobeRizeniType zavazkyPodmineneKratkodobeRizeniField;
        
        private ZavazkyPodmineneDlouhodobeRizeniType zavazkyPodmineneDlouhodobeRizeniField;
        
        private UcetVyrovnavaciSoucetType ucetVyrovnavaciSoucetField;
        
        private AktivaPodminenaKratkodobaOstatniType aktivaPodminenaKratkodobaOstatniField;
        
        private AktivaPodminenaDlouhodobaOstatniType aktivaPodminenaDlouhodobaOstatniField;
        
        private PasivaPodminenaKratkodobaOstatniType pasivaPodminenaKratkodobaOstatniField;
        
        private PasivaPodminenaDlouhodobaOstatniType pasivaPodminenaDlouhodobaOstatniField;
        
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
        public PohledavkyVyrazeneType PohledavkyVyrazene {
            get {
                return this.pohledavkyVyrazeneField;
            }
            set {
                this.pohledavkyVyrazeneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyVyrazeneType ZavazkyVyrazene {
            get {
                return this.zavazkyVyrazeneField;
            }
            set {
                this.zavazkyVyrazeneField = value;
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
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyZavazkyKratkodobeTransferySoucetType PohledavkyZavazkyKratkodobeTransferySoucet {
            get {
                return this.pohledavkyZavazkyKratkodobeTransferySoucetField;
            }
            set {
                this.pohledavkyZavazkyKratkodobeTransferySoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyKratkodobePodmineneTransferyPredfinancovaniType PohledavkyKratkodobePodmineneTransferyPredfinancovani {
            get {
                return this.pohledavkyKratkodobePodmineneTransferyPredfinancovaniField;
            }
            set {
                this.pohledavkyKratkodobePodmineneTransferyPredfinancovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyKratkodobePodmineneTransferyPredfinancovaniType ZavazkyKratkodobePodmineneTransferyPredfinancovani {
            get {
                return this.zavazkyKratkodobePodmineneTransferyPredfinancovaniField;
            }
            set {
                this.zavazkyKratkodobePodmineneTransferyPredfinancovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyKratkodobePodmineneTransferyZahraniciType PohledavkyKratkodobePodmineneTransferyZahranici {
            get {
                return this.pohledavkyKratkodobePodmineneTransferyZahraniciField;
            }
            set {
                this.pohledavkyKratkodobePodmineneTransferyZahraniciField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyKratkodobePodmineneTransferyZahraniciType ZavazkyKratkodobePodmineneTransferyZahranici {
            get {
                return this.zavazkyKratkodobePodmineneTransferyZahraniciField;
            }
            set {
                this.zavazkyKratkodobePodmineneTransferyZahraniciField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyKratkodobePodmineneTransferyOstatniType PohledavkyKratkodobePodmineneTransferyOstatni {
            get {
                return this.pohledavkyKratkodobePodmineneTransferyOstatniField;
            }
            set {
                this.pohledavkyKratkodobePodmineneTransferyOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyKratkodobePodmineneTransferyOstatniType ZavazkyKratkodobePodmineneTransferyOstatni {
            get {
                return this.zavazkyKratkodobePodmineneTransferyOstatniField;
            }
            set {
                this.zavazkyKratkodobePodmineneTransferyOstatniField = value;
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
        public PohledavkyPodmineneKratkodobeDaneSdileneType PohledavkyPodmineneKratkodobeDaneSdilene {
            get {
                return this.pohledavkyPodmineneKratkodobeDaneSdileneField;
            }
            set {
                this.pohledavkyPodmineneKratkodobeDaneSdileneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyPodmineneDlouhodobeDaneSdileneType PohledavkyPodmineneDlouhodobeDaneSdilene {
            get {
                return this.pohledavkyPodmineneDlouhodobeDaneSdileneField;
            }
            set {
                this.pohledavkyPodmineneDlouhodobeDaneSdileneField = value;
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
        public PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType PohledavkyZavazkyDlouhodobePodmineneTransferySoucet {
            get {
                return this.pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField;
            }
            set {
                this.pohledavkyZavazkyDlouhodobePodmineneTransferySoucetField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType PohledavkyDlouhodobePodmineneTransferyPredfinancovani {
            get {
                return this.pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField;
            }
            set {
                this.pohledavkyDlouhodobePodmineneTransferyPredfinancovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType ZavazkyDlouhodobePodmineneTransferyPredfinancovani {
            get {
                return this.zavazkyDlouhodobePodmineneTransferyPredfinancovaniField;
            }
            set {
                this.zavazkyDlouhodobePodmineneTransferyPredfinancovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyDlouhodobePodmineneTransferyZahraniciType PohledavkyDlouhodobePodmineneTransferyZahranici {
            get {
                return this.pohledavkyDlouhodobePodmineneTransferyZahraniciField;
            }
            set {
                this.pohledavkyDlouhodobePodmineneTransferyZahraniciField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyDlouhodobePodmineneTransferyZahraniciType ZavazkyDlouhodobePodmineneTransferyZahranici {
            get {
                return this.zavazkyDlouhodobePodmineneTransferyZahraniciField;
            }
            set {
                this.zavazkyDlouhodobePodmineneTransferyZahraniciField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public PohledavkyDlouhodobePodmineneTransferyOstatniType PohledavkyDlouhodobePodmineneTransferyOstatni {
            get {
                return this.pohledavkyDlouhodobePodmineneTransferyOstatniField;
            }
            set {
                this.pohledavkyDlouhodobePodmineneTransferyOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyDlouhodobePodmineneTransferyOstatniType ZavazkyDlouhodobePodmineneTransferyOstatni {
            get {
                return this.zavazkyDlouhodobePodmineneTransferyOstatniField;
            }
            set {
                this.zavazkyDlouhodobePodmineneTransferyOstatniField = value;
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
        public ZavazkyPodmineneKratkodobeLeasingType ZavazkyPodmineneKratkodobeLeasingOperativni {
            get {
                return this.zavazkyPodmineneKratkodobeLeasingOperativniField;
            }
            set {
                this.zavazkyPodmineneKratkodobeLeasingOperativniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeLeasingType ZavazkyPodmineneDlouhodobeLeasingOperativni {
            get {
                return this.zavazkyPodmineneDlouhodobeLeasingOperativniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeLeasingOperativniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeLeasingType ZavazkyPodmineneKratkodobeLeasingFinancni {
            get {
                return this.zavazkyPodmineneKratkodobeLeasingFinancniField;
            }
            set {
                this.zavazkyPodmineneKratkodobeLeasingFinancniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeLeasingType ZavazkyPodmineneDlouhodobeLeasingFinancni {
            get {
                return this.zavazkyPodmineneDlouhodobeLeasingFinancniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeLeasingFinancniField = value;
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
        public ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJine {
            get {
                return this.zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField;
            }
            set {
                this.zavazkyPodmineneKratkodobeMajetekCiziDuvodyJineField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJine {
            get {
                return this.zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineField = value;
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
        public ZavazkyPodmineneKratkodobeGaranceJednorazoveType ZavazkyPodmineneKratkodobeGaranceJednorazove {
            get {
                return this.zavazkyPodmineneKratkodobeGaranceJednorazoveField;
            }
            set {
                this.zavazkyPodmineneKratkodobeGaranceJednorazoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeGaranceJednorazoveType ZavazkyPodmineneDlouhodobeGaranceJednorazove {
            get {
                return this.zavazkyPodmineneDlouhodobeGaranceJednorazoveField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeGaranceJednorazoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneKratkodobeGaranceOstatniType ZavazkyPodmineneKratkodobeGaranceOstatni {
            get {
                return this.zavazkyPodmineneKratkodobeGaranceOstatniField;
            }
            set {
                this.zavazkyPodmineneKratkodobeGaranceOstatniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public ZavazkyPodmineneDlouhodobeGaranceOstatniType ZavazkyPodmineneDlouhodobeGaranceOstatni {
            get {
                return this.zavazkyPodmineneDlouhodobeGaranceOstatniField;
            }
            set {
                this.zavazkyPodmineneDlouhodobeGaranceOstatniField = value;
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
