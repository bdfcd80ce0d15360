namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class VykazPAPSouhrnCast5 {
        
        private Cast5RadekPlnyTypeRadek[] sloupec501Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec508Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec509Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec511Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec519Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec533Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec534Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec520Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec551Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec558Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec559Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec561Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec567Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec569Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec583Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec584Field;
        
        private Cast5RadekPlnyTypeRadek[] sloupec570Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec501 {
            get {
                return this.sloupec501Field;
            }
            set {
                this.sloupec501Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec508 {
            get {
                return this.sloupec508Field;
            }
            set {
                this.sloupec508Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec509 {
            get {
                return this.sloupec509Field;
            }
            set {
                this.sloupec509Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec511 {
            get {
                return this.sloupec511Field;
            }
            set {
                this.sloupec511Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec519 {
            get {
                return this.sloupec519Field;
            }
            set {
                this.sloupec519Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec533 {
            get {
                return this.sloupec533Field;
            }
            set {
                this.sloupec533Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec534 {
            get {
                return this.sloupec534Field;
            }
            set {
                this.sloupec534Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec520 {
            get {
                return this.sloupec520Field;
            }
            set {
                this.sloupec520Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec551 {
            get {
                return this.sloupec551Field;
            }
            set {
                this.sloupec551Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec558 {
            get {
                return this.sloupec558Field;
            }
            set {
                this.sloupec558Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec559 {
            get {
                return this.sloupec559Field;
            }
            set {
                this.sloupec559Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec561 {
            get {
                return this.sloupec561Field;
            }
            set {
                this.sloupec561Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec567 {
            get {
                return this.sloupec567Field;
            }
            set {
                this.sloupec567Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec569 {
            get {
                return this.sloupec569Field;
            }
            set {
                this.sloupec569Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec583 {
            get {
                return this.sloupec583Field;
            }
            set {
                this.sloupec583Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec584 {
            get {
                return this.sloupec584Field;
            }
            set {
                this.sloupec584Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast5RadekPlnyTypeRadek[] Sloupec570 {
            get {
                return this.sloupec570Field;
            }
            set {
                this.sloupec570Field = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class Cast5RadekPlnyTypeRadek {
        
        private Cast5PolozkaCisloPlnaType polozkaCisloField;
        
        private FinancniCastkaType castkaField;
        
        public Cast5PolozkaCisloPlnaType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class Cast5PolozkaCisloPlnaType : IdentifikatorType {
    }
}
