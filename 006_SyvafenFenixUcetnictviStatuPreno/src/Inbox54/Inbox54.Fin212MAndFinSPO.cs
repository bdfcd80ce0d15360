namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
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
        
        private VykazFin212MPrijmyVydajeUdalostiMimoradne prijmyVydajeUdalostiMimoradneField;
        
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
        
        public VykazFin212MPrijmyVydajeUdalostiMimoradne PrijmyVydajeUdalostiMimoradne {
            get {
                return this.prijmyVydajeUdalostiMimoradneField;
            }
            set {
                this.prijmyVydajeUdalostiMimoradneField = value;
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek1 {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek2 {
        
        private nazevType nazevField;
        
        private radekCisloCastIIIType radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public nazevType Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public radekCisloCastIIIType RadekCislo {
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek3 {
        
        private nazevType nazevField;
        
        private radekCisloCastIVType radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public nazevType Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek4 {
        
        private nazevType ucetNazevField;
        
        private radekCisloCastVIType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        public nazevType UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }
        
        public radekCisloCastVIType RadekCislo {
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek5 {
        
        private nazevType nazevField;
        
        private radekCisloCastVIIType radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        public nazevType Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public radekCisloCastVIIType RadekCislo {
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek6 {
        
        private znakUcelovyType znakUcelovyField;
        
        private VykazFin212MVykazRadekCelkem celkemField;
        
        private ZnakUcelovyDetailType[] detailField;
        
        public znakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        public VykazFin212MVykazRadekCelkem Celkem {
            get {
                return this.celkemField;
            }
            set {
                this.celkemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("Detail")]
        public ZnakUcelovyDetailType[] Detail {
            get {
                return this.detailField;
            }
            set {
                this.detailField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadekCelkem {
        
        private FinancniCastkaType prijmyVysledekField;
        
        private FinancniCastkaType vydajeVysledekField;
        
        private FinancniCastkaType rozdilField;
        
        public FinancniCastkaType PrijmyVysledek {
            get {
                return this.prijmyVysledekField;
            }
            set {
                this.prijmyVysledekField = value;
            }
        }
        
        public FinancniCastkaType VydajeVysledek {
            get {
                return this.vydajeVysledekField;
            }
            set {
                this.vydajeVysledekField = value;
            }
        }
        
        public FinancniCastkaType Rozdil {
            get {
                return this.rozdilField;
            }
            set {
                this.rozdilField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MPrijmyVydajeUdalostiMimoradne {
        
        private UdalostMimoradnaRadekType[] prijmyField;
        
        private UdalostMimoradnaRadekType[] vydajeField;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public UdalostMimoradnaRadekType[] Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public UdalostMimoradnaRadekType[] Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek7 {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public class VykazFin212MVykazRadek8 {
        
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
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
    public class VykazFin104OSS {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazRadekCastIType[] castIField;
        
        private VykazRadekCastIIType[] castIIField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazRadekCastIType[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazRadekCastIIType[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public class VykazFinSPO {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFinSPOVykazRadek[] castIField;
        
        private VykazFinSPOVykazRadek1[] castIIField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPOVykazRadek[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPOVykazRadek1[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public class VykazFinSPOVykazRadek {
        
        private nazevType5 polozkaNazevField;
        
        private PolozkaFinType polozkaCisloField;
        
        private ucetType ucetField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType skutecnostRokMinulyField;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        public nazevType5 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public ucetType Ucet {
            get {
                return this.ucetField;
            }
            set {
                this.ucetField = value;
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
        
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public class VykazFinSPOVykazRadek1 {
        
        private nazevType5 polozkaNazevField;
        
        private PolozkaFinType polozkaCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType skutecnostRokMinulyField;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;
        
        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        public nazevType5 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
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
        
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    public class VykazFinSPORIS {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFinSPORISVykazRadek[] castIField;
        
        private VykazFinSPORISVykazRadek1[] castIIField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek1[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }
}
