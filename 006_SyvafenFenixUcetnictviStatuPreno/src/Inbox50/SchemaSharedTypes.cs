// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox52/PTVS502.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public partial class Cast1RadekType {
        
        private PolozkaPAPType polozkaCisloField;
        
        private FinancniCastkaType sloupec01Field;
        
        private FinancniCastkaType sloupec02Field;
        
        private FinancniCastkaType sloupec03Field;
        
        private FinancniCastkaType sloupec04Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec01 {
            get {
                return this.sloupec01Field;
            }
            set {
                this.sloupec01Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec02 {
            get {
                return this.sloupec02Field;
            }
            set {
                this.sloupec02Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec03 {
            get {
                return this.sloupec03Field;
            }
            set {
                this.sloupec03Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec04 {
            get {
                return this.sloupec04Field;
            }
            set {
                this.sloupec04Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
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
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public TextType Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast1RadekType[] Cast1 {
            get {
                return this.cast1Field;
            }
            set {
                this.cast1Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast2RadekType[] Cast2 {
            get {
                return this.cast2Field;
            }
            set {
                this.cast2Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast3RadekType[] Cast3 {
            get {
                return this.cast3Field;
            }
            set {
                this.cast3Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast4RadekType[] Cast4 {
            get {
                return this.cast4Field;
            }
            set {
                this.cast4Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekType[] Cast5 {
            get {
                return this.cast5Field;
            }
            set {
                this.cast5Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekType[] Cast6 {
            get {
                return this.cast6Field;
            }
            set {
                this.cast6Field = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekType[] Cast7 {
            get {
                return this.cast7Field;
            }
            set {
                this.cast7Field = value;
            }
        }
        
        /// <remarks/>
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
