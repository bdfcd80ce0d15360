namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SF {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFin112SFVykazRadek[] prijmyRozpoctoveField;
        
        private VykazFin112SFVykazRadek1[] vydajeRozpoctoveField;
        
        private VykazFin112SFVykazRadek2[] rekapitulacePrijmyVydajeField;
        
        private VykazFin112SFUctyBankovniStavyAObraty uctyBankovniStavyAObratyField;
        
        private TransferyPujckyPoskytnuteTypeVykazRadek[] transferyPujckyPoskytnuteField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek2[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }
        
        public VykazFin112SFUctyBankovniStavyAObraty UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public TransferyPujckyPoskytnuteTypeVykazRadek[] TransferyPujckyPoskytnute {
            get {
                return this.transferyPujckyPoskytnuteField;
            }
            set {
                this.transferyPujckyPoskytnuteField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek1 {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek2 {
        
        private nazevType2 nazevField;
        
        private radekCisloCastIIIType1 radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public nazevType2 Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public radekCisloCastIIIType1 RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFUctyBankovniStavyAObraty {
        
        private VykazFin112SFUctyBankovniStavyAObratyVykazRadek vykazRadekField;
        
        public VykazFin112SFUctyBankovniStavyAObratyVykazRadek VykazRadek {
            get {
                return this.vykazRadekField;
            }
            set {
                this.vykazRadekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFUctyBankovniStavyAObratyVykazRadek {
        
        private nazevType2 ucetNazevField;
        
        private radekCisloCastIVType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        public nazevType2 UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }
        
        public radekCisloCastIVType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }
        
        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }
        
        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class radekCisloCastIVType : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class TransferyPujckyPoskytnuteTypeVykazRadek {
        
        private znakUcelovyType znakUcelovyField;
        
        private NutsKodVycetType jednotkaUzemniKodField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancniCastkaType vysledekField;
        
        public znakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        public NutsKodVycetType JednotkaUzemniKod {
            get {
                return this.jednotkaUzemniKodField;
            }
            set {
                this.jednotkaUzemniKodField = value;
            }
        }
        
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class znakUcelovyType : IdentifikatorType {
    }
}
