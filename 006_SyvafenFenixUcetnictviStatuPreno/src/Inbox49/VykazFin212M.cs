#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212M {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFin212MVykazRadek[] prijmyRozpoctoveField;
        
        private VykazFin212MVykazRadek1[] vydajeRozpoctoveField;
        
        private VykazFin212MVykazRadek2[] financovaniField;
        
        private VykazFin212MVykazRadek3[] rekapitulacePrijmyVydajeField;
        
        private VykazFin212MVykazRadek4[] uctyBankovniStavyAObratyField;
        
        private VykazFin212MVykazRadek5[] jednotkyZaznamoveVybraneField;
        
        private VykazFin212MVykazRadek6[] transferyPujckyPrijateField;
        
        private VykazFin212MVykazRadek7[] prijmyZdrojeZahranicniField;
        
        private VykazFin212MVykazRadek8[] vydajeZdrojeZahranicniField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek2[] Financovani {
            get {
                return this.financovaniField;
            }
            set {
                this.financovaniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek3[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek4[] UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek5[] JednotkyZaznamoveVybrane {
            get {
                return this.jednotkyZaznamoveVybraneField;
            }
            set {
                this.jednotkyZaznamoveVybraneField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek6[] TransferyPujckyPrijate {
            get {
                return this.transferyPujckyPrijateField;
            }
            set {
                this.transferyPujckyPrijateField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek7[] PrijmyZdrojeZahranicni {
            get {
                return this.prijmyZdrojeZahranicniField;
            }
            set {
                this.prijmyZdrojeZahranicniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek8[] VydajeZdrojeZahranicni {
            get {
                return this.vydajeZdrojeZahranicniField;
            }
            set {
                this.vydajeZdrojeZahranicniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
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
}

#pragma warning restore 1591
