namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPriloha {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private UcetniZaverkaPrilohaCastA castAField;
        
        private UcetniZaverkaPrilohaCastB castBField;
        
        private PolozkaObdobiBezneMinuleRadekType[] castCField;
        
        private UcetniZaverkaPrilohaCastD castDField;
        
        private UcetniZaverkaPrilohaCastE castEField;
        
        private PolozkaFRadekType[] castFField;
        
        private UcetniZaverkaPrilohaRadek[] castGField;
        
        private UcetniZaverkaPrilohaRadek1[] castHField;
        
        private PolozkaObdobiBezneMinuleRadekType[] castIField;
        
        private PolozkaObdobiBezneMinuleRadekType[] castJField;
        
        private UcetniZaverkaPrilohaGarancePoskytnute garancePoskytnuteField;
        
        private ProjektRadekType[] projektyPartnerstviField;
        
        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaCastA CastA {
            get {
                return this.castAField;
            }
            set {
                this.castAField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaCastB CastB {
            get {
                return this.castBField;
            }
            set {
                this.castBField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaObdobiBezneMinuleRadekType[] CastC {
            get {
                return this.castCField;
            }
            set {
                this.castCField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaCastD CastD {
            get {
                return this.castDField;
            }
            set {
                this.castDField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaCastE CastE {
            get {
                return this.castEField;
            }
            set {
                this.castEField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaFRadekType[] CastF {
            get {
                return this.castFField;
            }
            set {
                this.castFField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public UcetniZaverkaPrilohaRadek[] CastG {
            get {
                return this.castGField;
            }
            set {
                this.castGField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public UcetniZaverkaPrilohaRadek1[] CastH {
            get {
                return this.castHField;
            }
            set {
                this.castHField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaObdobiBezneMinuleRadekType[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaObdobiBezneMinuleRadekType[] CastJ {
            get {
                return this.castJField;
            }
            set {
                this.castJField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaGarancePoskytnute GarancePoskytnute {
            get {
                return this.garancePoskytnuteField;
            }
            set {
                this.garancePoskytnuteField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public ProjektRadekType[] ProjektyPartnerstvi {
            get {
                return this.projektyPartnerstviField;
            }
            set {
                this.projektyPartnerstviField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaCastA {
        
        private PolozkaTextType polozkaA1Field;
        
        private PolozkaTextType polozkaA2Field;
        
        private PolozkaTextType polozkaA3Field;
        
        private PolozkaObdobiBezneMinuleRadekType[] polozkaA4Field;
        
        private PolozkaTextType polozkaA5Field;
        
        private PolozkaTextType polozkaA6Field;
        
        /// <remarks/>
        public PolozkaTextType PolozkaA1 {
            get {
                return this.polozkaA1Field;
            }
            set {
                this.polozkaA1Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaTextType PolozkaA2 {
            get {
                return this.polozkaA2Field;
            }
            set {
                this.polozkaA2Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaTextType PolozkaA3 {
            get {
                return this.polozkaA3Field;
            }
            set {
                this.polozkaA3Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaObdobiBezneMinuleRadekType[] PolozkaA4 {
            get {
                return this.polozkaA4Field;
            }
            set {
                this.polozkaA4Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaTextType PolozkaA5 {
            get {
                return this.polozkaA5Field;
            }
            set {
                this.polozkaA5Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaTextType PolozkaA6 {
            get {
                return this.polozkaA6Field;
            }
            set {
                this.polozkaA6Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaCastB {
        
        private PolozkaTextType polozkaB1Field;
        
        private PolozkaTextType polozkaB2Field;
        
        private PolozkaHodnotaTextType polozkaB3Field;
        
        /// <remarks/>
        public PolozkaTextType PolozkaB1 {
            get {
                return this.polozkaB1Field;
            }
            set {
                this.polozkaB1Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaTextType PolozkaB2 {
            get {
                return this.polozkaB2Field;
            }
            set {
                this.polozkaB2Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaHodnotaTextType PolozkaB3 {
            get {
                return this.polozkaB3Field;
            }
            set {
                this.polozkaB3Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaCastD {
        
        private PolozkaHodnotaTextType polozkaD1Field;
        
        private PolozkaDHodnotaType polozkaD2Field;
        
        private PolozkaDHodnotaType polozkaD3Field;
        
        private PolozkaDHodnotaType polozkaD4Field;
        
        private PolozkaDHodnotaType polozkaD5Field;
        
        private PolozkaDHodnotaType polozkaD6Field;
        
        private PolozkaHodnotaTextType polozkaD7Field;
        
        /// <remarks/>
        public PolozkaHodnotaTextType PolozkaD1 {
            get {
                return this.polozkaD1Field;
            }
            set {
                this.polozkaD1Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaDHodnotaType PolozkaD2 {
            get {
                return this.polozkaD2Field;
            }
            set {
                this.polozkaD2Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaDHodnotaType PolozkaD3 {
            get {
                return this.polozkaD3Field;
            }
            set {
                this.polozkaD3Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaDHodnotaType PolozkaD4 {
            get {
                return this.polozkaD4Field;
            }
            set {
                this.polozkaD4Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaDHodnotaType PolozkaD5 {
            get {
                return this.polozkaD5Field;
            }
            set {
                this.polozkaD5Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaDHodnotaType PolozkaD6 {
            get {
                return this.polozkaD6Field;
            }
            set {
                this.polozkaD6Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaHodnotaTextType PolozkaD7 {
            get {
                return this.polozkaD7Field;
            }
            set {
                this.polozkaD7Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaCastE {
        
        private PolozkaETypeRadek[] polozkaE1Field;
        
        private PolozkaETypeRadek[] polozkaE2Field;
        
        private PolozkaETypeRadek[] polozkaE3Field;
        
        private PolozkaETypeRadek[] polozkaE4Field;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaETypeRadek[] PolozkaE1 {
            get {
                return this.polozkaE1Field;
            }
            set {
                this.polozkaE1Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaETypeRadek[] PolozkaE2 {
            get {
                return this.polozkaE2Field;
            }
            set {
                this.polozkaE2Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaETypeRadek[] PolozkaE3 {
            get {
                return this.polozkaE3Field;
            }
            set {
                this.polozkaE3Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PolozkaETypeRadek[] PolozkaE4 {
            get {
                return this.polozkaE4Field;
            }
            set {
                this.polozkaE4Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaETypeRadek {
        
        private PolozkaVykazUcetniType polozkaSouvisejiciField;
        
        private DokumentObsahType komentarField;
        
        private FinancniCastkaType castkaField;
        
        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaSouvisejici {
            get {
                return this.polozkaSouvisejiciField;
            }
            set {
                this.polozkaSouvisejiciField = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class UcetniZaverkaPrilohaRadek {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneBruttoField;
        
        private FinancniCastkaType obdobiBezneKorekceField;
        
        private FinancniCastkaType obdobiBezneNettoField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneBrutto {
            get {
                return this.obdobiBezneBruttoField;
            }
            set {
                this.obdobiBezneBruttoField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneKorekce {
            get {
                return this.obdobiBezneKorekceField;
            }
            set {
                this.obdobiBezneKorekceField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneNetto {
            get {
                return this.obdobiBezneNettoField;
            }
            set {
                this.obdobiBezneNettoField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
}
