namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class VykazPAPSouhrnCast6 {
        
        private Cast6RadekPlnyTypeRadek[] sloupec601Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec606Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec608Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec609Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec613Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec614Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec619Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec633Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec620Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec651Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec656Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec658Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec659Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec663Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec664Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec665Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec666Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec667Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec669Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec683Field;
        
        private Cast6RadekPlnyTypeRadek[] sloupec670Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec601 {
            get {
                return this.sloupec601Field;
            }
            set {
                this.sloupec601Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec606 {
            get {
                return this.sloupec606Field;
            }
            set {
                this.sloupec606Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec608 {
            get {
                return this.sloupec608Field;
            }
            set {
                this.sloupec608Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec609 {
            get {
                return this.sloupec609Field;
            }
            set {
                this.sloupec609Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec613 {
            get {
                return this.sloupec613Field;
            }
            set {
                this.sloupec613Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec614 {
            get {
                return this.sloupec614Field;
            }
            set {
                this.sloupec614Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec619 {
            get {
                return this.sloupec619Field;
            }
            set {
                this.sloupec619Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec633 {
            get {
                return this.sloupec633Field;
            }
            set {
                this.sloupec633Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec620 {
            get {
                return this.sloupec620Field;
            }
            set {
                this.sloupec620Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec651 {
            get {
                return this.sloupec651Field;
            }
            set {
                this.sloupec651Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec656 {
            get {
                return this.sloupec656Field;
            }
            set {
                this.sloupec656Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec658 {
            get {
                return this.sloupec658Field;
            }
            set {
                this.sloupec658Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec659 {
            get {
                return this.sloupec659Field;
            }
            set {
                this.sloupec659Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec663 {
            get {
                return this.sloupec663Field;
            }
            set {
                this.sloupec663Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec664 {
            get {
                return this.sloupec664Field;
            }
            set {
                this.sloupec664Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec665 {
            get {
                return this.sloupec665Field;
            }
            set {
                this.sloupec665Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec666 {
            get {
                return this.sloupec666Field;
            }
            set {
                this.sloupec666Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec667 {
            get {
                return this.sloupec667Field;
            }
            set {
                this.sloupec667Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec669 {
            get {
                return this.sloupec669Field;
            }
            set {
                this.sloupec669Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec683 {
            get {
                return this.sloupec683Field;
            }
            set {
                this.sloupec683Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast6RadekPlnyTypeRadek[] Sloupec670 {
            get {
                return this.sloupec670Field;
            }
            set {
                this.sloupec670Field = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class Cast6RadekPlnyTypeRadek {
        
        private Cast6PolozkaCisloPlnaType polozkaCisloField;
        
        private FinancniCastkaType castkaField;
        
        public Cast6PolozkaCisloPlnaType PolozkaCislo {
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
    public class Cast6PolozkaCisloPlnaType : IdentifikatorType {
    }
}
