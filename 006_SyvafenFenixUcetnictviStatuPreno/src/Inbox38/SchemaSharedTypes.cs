// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox49/VykazRadekCastIIType.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class VykazRadekCastIIType {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private ZdrojType zdrojField;
        
        private FinancniCastkaType skutecnostField;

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
        
        public ZdrojType Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }
        
        public FinancniCastkaType Skutecnost {
            get {
                return this.skutecnostField;
            }
            set {
                this.skutecnostField = value;
            }
        }
    }

    // From Inbox49/VykazRadekCastIType.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class VykazRadekCastIType {
        
        private PolozkaFinType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType prijmyRFField;
        
        private FinancniCastkaType prijmyZapojenoField;
        
        private FinancniCastkaType pouzitoField;
        
        private FinancniCastkaType snizeniDuvodyJineField;
        
        private FinancniCastkaType prevodProstredkyNecerpaneField;
        
        private FinancniCastkaType zustatekField;

        public PolozkaFinType RadekCislo {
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
        
        public FinancniCastkaType PrijmyRF {
            get {
                return this.prijmyRFField;
            }
            set {
                this.prijmyRFField = value;
            }
        }
        
        public FinancniCastkaType PrijmyZapojeno {
            get {
                return this.prijmyZapojenoField;
            }
            set {
                this.prijmyZapojenoField = value;
            }
        }
        
        public FinancniCastkaType Pouzito {
            get {
                return this.pouzitoField;
            }
            set {
                this.pouzitoField = value;
            }
        }
        
        public FinancniCastkaType SnizeniDuvodyJine {
            get {
                return this.snizeniDuvodyJineField;
            }
            set {
                this.snizeniDuvodyJineField = value;
            }
        }
        
        public FinancniCastkaType PrevodProstredkyNecerpane {
            get {
                return this.prevodProstredkyNecerpaneField;
            }
            set {
                this.prevodProstredkyNecerpaneField = value;
            }
        }
        
        public FinancniCastkaType Zustatek {
            get {
                return this.zustatekField;
            }
            set {
                this.zustatekField = value;
            }
        }
    }
}
