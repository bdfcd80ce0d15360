namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class Ukon2Type {
        
        private string identifikatorField;
        
        private string nazevField;
        
        private string popisField;
        
        private string vykonavatelUkonuField;
        
        private bool jeDigitalniField;

        private bool jeDigitalniFieldSpecified;
        
        private string[] seznamPravnichPredpisuField;
        
        private string[] seznamFaziUkonuField;
        
        private Kanal2Type[] seznamKanaluField;
        
        /// <remarks/>
        public string Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        /// <remarks/>
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        /// <remarks/>
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        /// <remarks/>
        public string VykonavatelUkonu {
            get {
                return this.vykonavatelUkonuField;
            }
            set {
                this.vykonavatelUkonuField = value;
            }
        }
        
        /// <remarks/>
        public bool JeDigitalni {
            get {
                return this.jeDigitalniField;
            }
            set {
                this.jeDigitalniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool JeDigitalniSpecified {
            get {
                return this.jeDigitalniFieldSpecified;
            }
            set {
                this.jeDigitalniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("PravniPredpis", Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1", IsNullable=false)]
        public string[] SeznamPravnichPredpisu {
            get {
                return this.seznamPravnichPredpisuField;
            }
            set {
                this.seznamPravnichPredpisuField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("FazeUkonu", IsNullable=false)]
        public string[] SeznamFaziUkonu {
            get {
                return this.seznamFaziUkonuField;
            }
            set {
                this.seznamFaziUkonuField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Kanal", IsNullable=false)]
        public Kanal2Type[] SeznamKanalu {
            get {
                return this.seznamKanaluField;
            }
            set {
                this.seznamKanaluField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class Kanal2Type {
        
        private string typKanaluField;
        
        private string urovenDuveryField;
        
        private string elOvereniFyzTotoznostiField;
        
        private string[] seznamPoskytovateluOvmField;
        
        private string[] seznamPoskytovateluKategorieOvmField;
        
        private string[] seznamPoskytovatelOvmStatutField;
        
        /// <remarks/>
        public string TypKanalu {
            get {
                return this.typKanaluField;
            }
            set {
                this.typKanaluField = value;
            }
        }
        
        /// <remarks/>
        public string UrovenDuvery {
            get {
                return this.urovenDuveryField;
            }
            set {
                this.urovenDuveryField = value;
            }
        }
        
        /// <remarks/>
        public string ElOvereniFyzTotoznosti {
            get {
                return this.elOvereniFyzTotoznostiField;
            }
            set {
                this.elOvereniFyzTotoznostiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelOvm", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovateluOvm {
            get {
                return this.seznamPoskytovateluOvmField;
            }
            set {
                this.seznamPoskytovateluOvmField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelKategorieOvm", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovateluKategorieOvm {
            get {
                return this.seznamPoskytovateluKategorieOvmField;
            }
            set {
                this.seznamPoskytovateluKategorieOvmField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelOvmStatut", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovatelOvmStatut {
            get {
                return this.seznamPoskytovatelOvmStatutField;
            }
            set {
                this.seznamPoskytovatelOvmStatutField = value;
            }
        }
    }
}
