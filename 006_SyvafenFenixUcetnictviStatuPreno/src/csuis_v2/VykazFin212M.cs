namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System.Xml.Serialization;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class VykazFin212M {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFin212MVykazRadek[] prijmyRozpoctoveField;
        
        private VykazFin212MVykazRadek1[] vydajeRozpoctoveField;
        
        private VykazFin212MVykazRadek2[] financovaniField;
        
        private VykazFin212MVykazRadek3[] rekapitulacePrijmyVydajeField;
        
        private VykazFin212MVykazRadek4[] uctyBankovniStavyAObratyField;
        
        private VykazFin212MVykazRadek5[] jednotkyZaznamoveVybraneField;
        
        private VykazFin212MVykazRadek6[] transferyPujckyPrijateField;
        
        private VykazFin212MPrijmyVydajeUdalostiMimoradne prijmyVydajeUdalostiMimoradneField;
        
        private VykazFin212MVykazRadek7[] prijmyZdrojeZahranicniField;
        
        private VykazFin212MVykazRadek8[] vydajeZdrojeZahranicniField;
        
        /// <remarks/>
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek2[] Financovani {
            get {
                return this.financovaniField;
            }
            set {
                this.financovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek3[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek4[] UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek5[] JednotkyZaznamoveVybrane {
            get {
                return this.jednotkyZaznamoveVybraneField;
            }
            set {
                this.jednotkyZaznamoveVybraneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek6[] TransferyPujckyPrijate {
            get {
                return this.transferyPujckyPrijateField;
            }
            set {
                this.transferyPujckyPrijateField = value;
            }
        }
        
        /// <remarks/>
        public VykazFin212MPrijmyVydajeUdalostiMimoradne PrijmyVydajeUdalostiMimoradne {
            get {
                return this.prijmyVydajeUdalostiMimoradneField;
            }
            set {
                this.prijmyVydajeUdalostiMimoradneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek7[] PrijmyZdrojeZahranicni {
            get {
                return this.prijmyZdrojeZahranicniField;
            }
            set {
                this.prijmyZdrojeZahranicniField = value;
            }
        }
        
        /// <remarks/>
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
}
