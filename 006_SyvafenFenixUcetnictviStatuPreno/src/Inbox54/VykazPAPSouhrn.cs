namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public partial class VykazPAPSouhrn {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private TextType komentarField;
        
        private Cast1RadekType[] cast1Field;
        
        private Cast2RadekType[] cast2Field;
        
        private Cast3RadekType[] cast3Field;
        
        private Cast4RadekType[] cast4Field;
        
        private Cast5RadekType[] cast5Field;
        
        private Cast6RadekType[] cast6Field;
        
        private Cast7RadekType[] cast7Field;
        
        private Cast8RadekType[] cast8Field;
        
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public TextType Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast1RadekType[] Cast1 {
            get {
                return this.cast1Field;
            }
            set {
                this.cast1Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast2RadekType[] Cast2 {
            get {
                return this.cast2Field;
            }
            set {
                this.cast2Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast3RadekType[] Cast3 {
            get {
                return this.cast3Field;
            }
            set {
                this.cast3Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast4RadekType[] Cast4 {
            get {
                return this.cast4Field;
            }
            set {
                this.cast4Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekType[] Cast5 {
            get {
                return this.cast5Field;
            }
            set {
                this.cast5Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekType[] Cast6 {
            get {
                return this.cast6Field;
            }
            set {
                this.cast6Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekType[] Cast7 {
            get {
                return this.cast7Field;
            }
            set {
                this.cast7Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekType[] Cast8 {
            get {
                return this.cast8Field;
            }
            set {
                this.cast8Field = value;
            }
        }
    }
}
