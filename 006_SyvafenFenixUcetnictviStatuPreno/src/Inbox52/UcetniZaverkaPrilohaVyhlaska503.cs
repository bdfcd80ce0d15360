using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class UcetniZaverkaPrilohaVyhlaska503 {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private UcetniZaverkaPrilohaVyhlaska503CastA castAField;
        
        private UcetniZaverkaPrilohaVyhlaska503CastE castEField;
        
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
        public UcetniZaverkaPrilohaVyhlaska503CastA CastA {
            get {
                return this.castAField;
            }
            set {
                this.castAField = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaVyhlaska503CastE CastE {
            get {
                return this.castEField;
            }
            set {
                this.castEField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class UcetniZaverkaPrilohaVyhlaska503CastA {
        
        private DokumentObsahType polozkaA1Field;
        
        private DokumentObsahType polozkaA2Field;
        
        private DokumentObsahType polozkaA3Field;
        
        private UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 polozkaA4Field;
        
        private DokumentObsahType polozkaA5Field;
        
        private DokumentObsahType polozkaA6Field;
        
        private PolozkaHodnotaTextType1 polozkaA7Field;
        
        private DokumentObsahType polozkaA8Field;
        
        /// <remarks/>
        public DokumentObsahType PolozkaA1 {
            get {
                return this.polozkaA1Field;
            }
            set {
                this.polozkaA1Field = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType PolozkaA2 {
            get {
                return this.polozkaA2Field;
            }
            set {
                this.polozkaA2Field = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType PolozkaA3 {
            get {
                return this.polozkaA3Field;
            }
            set {
                this.polozkaA3Field = value;
            }
        }
        
        /// <remarks/>
        public UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 PolozkaA4 {
            get {
                return this.polozkaA4Field;
            }
            set {
                this.polozkaA4Field = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType PolozkaA5 {
            get {
                return this.polozkaA5Field;
            }
            set {
                this.polozkaA5Field = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType PolozkaA6 {
            get {
                return this.polozkaA6Field;
            }
            set {
                this.polozkaA6Field = value;
            }
        }
        
        /// <remarks/>
        public PolozkaHodnotaTextType1 PolozkaA7 {
            get {
                return this.polozkaA7Field;
            }
            set {
                this.polozkaA7Field = value;
            }
        }
        
        /// <remarks/>
        public DokumentObsahType PolozkaA8 {
            get {
                return this.polozkaA8Field;
            }
            set {
                this.polozkaA8Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 {
        
        private polozkaA4Type obdobiBezneField;
        
        private polozkaA4Type obdobiMinuleField;
        
        /// <remarks/>
        public polozkaA4Type ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public polozkaA4Type ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class UcetniZaverkaPrilohaVyhlaska503CastE {
        
        private polozkaETypeRadek[] polozkaE1Field;
        
        private polozkaETypeRadek[] polozkaE2Field;
        
        private polozkaETypeRadek[] polozkaE3Field;
        
        private polozkaETypeRadek[] polozkaE4Field;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE1 {
            get {
                return this.polozkaE1Field;
            }
            set {
                this.polozkaE1Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE2 {
            get {
                return this.polozkaE2Field;
            }
            set {
                this.polozkaE2Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE3 {
            get {
                return this.polozkaE3Field;
            }
            set {
                this.polozkaE3Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE4 {
            get {
                return this.polozkaE4Field;
            }
            set {
                this.polozkaE4Field = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class polozkaETypeRadek {
        
        private DokumentObsahType komentarField;
        
        private TextType polozkaSouvisejiciField;
        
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
        public TextType PolozkaSouvisejici {
            get {
                return this.polozkaSouvisejiciField;
            }
            set {
                this.polozkaSouvisejiciField = value;
            }
        }
    }
}
