namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class VykazPAPSouhrnCast7 {
        
        private Cast7RadekPlnyTypeRadek[] sloupec701Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec708Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec709Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec714Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec715Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec719Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec733Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec720Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec751Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec758Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec759Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec764Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec765Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec769Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec783Field;
        
        private Cast7RadekPlnyTypeRadek[] sloupec770Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec701 {
            get {
                return this.sloupec701Field;
            }
            set {
                this.sloupec701Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec708 {
            get {
                return this.sloupec708Field;
            }
            set {
                this.sloupec708Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec709 {
            get {
                return this.sloupec709Field;
            }
            set {
                this.sloupec709Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec714 {
            get {
                return this.sloupec714Field;
            }
            set {
                this.sloupec714Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec715 {
            get {
                return this.sloupec715Field;
            }
            set {
                this.sloupec715Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec719 {
            get {
                return this.sloupec719Field;
            }
            set {
                this.sloupec719Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec733 {
            get {
                return this.sloupec733Field;
            }
            set {
                this.sloupec733Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec720 {
            get {
                return this.sloupec720Field;
            }
            set {
                this.sloupec720Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec751 {
            get {
                return this.sloupec751Field;
            }
            set {
                this.sloupec751Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec758 {
            get {
                return this.sloupec758Field;
            }
            set {
                this.sloupec758Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec759 {
            get {
                return this.sloupec759Field;
            }
            set {
                this.sloupec759Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec764 {
            get {
                return this.sloupec764Field;
            }
            set {
                this.sloupec764Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec765 {
            get {
                return this.sloupec765Field;
            }
            set {
                this.sloupec765Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec769 {
            get {
                return this.sloupec769Field;
            }
            set {
                this.sloupec769Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec783 {
            get {
                return this.sloupec783Field;
            }
            set {
                this.sloupec783Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast7RadekPlnyTypeRadek[] Sloupec770 {
            get {
                return this.sloupec770Field;
            }
            set {
                this.sloupec770Field = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class Cast7RadekPlnyTypeRadek {
        
        private Cast7PolozkaCisloPlnaType polozkaCisloField;
        
        private FinancniCastkaType castkaField;
        
        public Cast7PolozkaCisloPlnaType PolozkaCislo {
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
    public class Cast7PolozkaCisloPlnaType : IdentifikatorType {
    }
}
