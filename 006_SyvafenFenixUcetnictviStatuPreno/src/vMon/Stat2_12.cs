using System;
using System.Xml.Serialization;


namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class PozadavekType {
        
        private TransactionIdType refIdPrenosuField;

        private DruhReportuType typVykazuField;

        private DatumXMLOmezenyRozsahType vykazDatumField;
        
        private TextType pozadavekTextField;
        
        /// <remarks/>
        public TransactionIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        /// <remarks/>
        public DruhReportuType TypVykazu {
            get {
                return this.typVykazuField;
            }
            set {
                this.typVykazuField = value;
            }
        }
        
        /// <remarks/>
        public DatumXMLOmezenyRozsahType VykazDatum {
            get {
                return this.vykazDatumField;
            }
            set {
                this.vykazDatumField = value;
            }
        }

        /// <remarks/>
        public TextType PozadavekText {
            get {
                return this.pozadavekTextField;
            }
            set {
                this.pozadavekTextField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class CastIIRadekType {
        
        private RadekCisloCastIIType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        /// <remarks/>
        public RadekCisloCastIIType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
    public partial class CastIRadekType {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private ZnakUcelovyType znakUcelovyField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private UdalostMimoradnaType udalostMimoradnaField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
        public ZnakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        /// <remarks/>
        public UdalostMimoradnaType UdalostMimoradna {
            get {
                return this.udalostMimoradnaField;
            }
            set {
                this.udalostMimoradnaField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class UdalostMimoradnaRadekType {
        
        private UdalostMimoradnaType1 udalostMimoradnaField;
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public UdalostMimoradnaType1 UdalostMimoradna {
            get {
                return this.udalostMimoradnaField;
            }
            set {
                this.udalostMimoradnaField = value;
            }
        }
        
        /// <remarks/>
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class ZnakUcelovyDetailType {
        
        private PolozkaRozpoctovaSkladbaType prijmyPolozkaField;
        
        private FinancniCastkaType prijmyVysledekField;
        
        private ParagrafRozpoctovaSkladbaType vydajeParagrafField;
        
        private PolozkaRozpoctovaSkladbaType vydajePolozkaField;
        
        private FinancniCastkaType vydajeVysledekField;
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType PrijmyPolozka {
            get {
                return this.prijmyPolozkaField;
            }
            set {
                this.prijmyPolozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType PrijmyVysledek {
            get {
                return this.prijmyVysledekField;
            }
            set {
                this.prijmyVysledekField = value;
            }
        }
        
        /// <remarks/>
        public ParagrafRozpoctovaSkladbaType VydajeParagraf {
            get {
                return this.vydajeParagrafField;
            }
            set {
                this.vydajeParagrafField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType VydajePolozka {
            get {
                return this.vydajePolozkaField;
            }
            set {
                this.vydajePolozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VydajeVysledek {
            get {
                return this.vydajeVysledekField;
            }
            set {
                this.vydajeVysledekField = value;
            }
        }
    }
}
