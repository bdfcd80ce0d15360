namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public partial class UcetniZaverkaPrilohaVyhlaska503CastA {
        
        private DokumentObsahType1 polozkaA1Field;
        
        private DokumentObsahType1 polozkaA2Field;
        
        private DokumentObsahType1 polozkaA3Field;
        
        private UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 polozkaA4Field;
        
        private DokumentObsahType1 polozkaA5Field;
        
        private DokumentObsahType1 polozkaA6Field;
        
        private PolozkaHodnotaTextType1 polozkaA7Field;
        
        private DokumentObsahType1 polozkaA8Field;
        
        public DokumentObsahType1 PolozkaA1 {
            get {
                return this.polozkaA1Field;
            }
            set {
                this.polozkaA1Field = value;
            }
        }
        
        public DokumentObsahType1 PolozkaA2 {
            get {
                return this.polozkaA2Field;
            }
            set {
                this.polozkaA2Field = value;
            }
        }
        
        public DokumentObsahType1 PolozkaA3 {
            get {
                return this.polozkaA3Field;
            }
            set {
                this.polozkaA3Field = value;
            }
        }
        
        public UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 PolozkaA4 {
            get {
                return this.polozkaA4Field;
            }
            set {
                this.polozkaA4Field = value;
            }
        }
        
        public DokumentObsahType1 PolozkaA5 {
            get {
                return this.polozkaA5Field;
            }
            set {
                this.polozkaA5Field = value;
            }
        }
        
        public DokumentObsahType1 PolozkaA6 {
            get {
                return this.polozkaA6Field;
            }
            set {
                this.polozkaA6Field = value;
            }
        }
        
        public PolozkaHodnotaTextType1 PolozkaA7 {
            get {
                return this.polozkaA7Field;
            }
            set {
                this.polozkaA7Field = value;
            }
        }
        
        public DokumentObsahType1 PolozkaA8 {
            get {
                return this.polozkaA8Field;
            }
            set {
                this.polozkaA8Field = value;
            }
        }
    }
}
