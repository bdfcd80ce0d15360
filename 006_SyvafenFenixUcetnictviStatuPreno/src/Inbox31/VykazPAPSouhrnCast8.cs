namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
    public class VykazPAPSouhrnCast8 {
        
        private Cast8RadekPlnyTypeRadek[] sloupec801Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec808Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec809Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec810Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec813Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec814Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec819Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec832Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec833Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec820Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec851Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec858Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec859Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec860Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec863Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec864Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec865Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec866Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec867Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec869Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec882Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec883Field;
        
        private Cast8RadekPlnyTypeRadek[] sloupec870Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec801 {
            get {
                return this.sloupec801Field;
            }
            set {
                this.sloupec801Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec808 {
            get {
                return this.sloupec808Field;
            }
            set {
                this.sloupec808Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec809 {
            get {
                return this.sloupec809Field;
            }
            set {
                this.sloupec809Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec810 {
            get {
                return this.sloupec810Field;
            }
            set {
                this.sloupec810Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec813 {
            get {
                return this.sloupec813Field;
            }
            set {
                this.sloupec813Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec814 {
            get {
                return this.sloupec814Field;
            }
            set {
                this.sloupec814Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec819 {
            get {
                return this.sloupec819Field;
            }
            set {
                this.sloupec819Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec832 {
            get {
                return this.sloupec832Field;
            }
            set {
                this.sloupec832Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec833 {
            get {
                return this.sloupec833Field;
            }
            set {
                this.sloupec833Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec820 {
            get {
                return this.sloupec820Field;
            }
            set {
                this.sloupec820Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec851 {
            get {
                return this.sloupec851Field;
            }
            set {
                this.sloupec851Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec858 {
            get {
                return this.sloupec858Field;
            }
            set {
                this.sloupec858Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec859 {
            get {
                return this.sloupec859Field;
            }
            set {
                this.sloupec859Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec860 {
            get {
                return this.sloupec860Field;
            }
            set {
                this.sloupec860Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec863 {
            get {
                return this.sloupec863Field;
            }
            set {
                this.sloupec863Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec864 {
            get {
                return this.sloupec864Field;
            }
            set {
                this.sloupec864Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec865 {
            get {
                return this.sloupec865Field;
            }
            set {
                this.sloupec865Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec866 {
            get {
                return this.sloupec866Field;
            }
            set {
                this.sloupec866Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec867 {
            get {
                return this.sloupec867Field;
            }
            set {
                this.sloupec867Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec869 {
            get {
                return this.sloupec869Field;
            }
            set {
                this.sloupec869Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec882 {
            get {
                return this.sloupec882Field;
            }
            set {
                this.sloupec882Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec883 {
            get {
                return this.sloupec883Field;
            }
            set {
                this.sloupec883Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast8RadekPlnyTypeRadek[] Sloupec870 {
            get {
                return this.sloupec870Field;
            }
            set {
                this.sloupec870Field = value;
            }
        }
    }
}
