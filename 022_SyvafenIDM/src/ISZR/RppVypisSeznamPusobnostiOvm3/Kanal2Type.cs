namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using System.Xml.Serialization;
    using System.Web.Services;
    using System;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.CodeDom.Compiler;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public class Kanal2Type {
        
        private string typKanaluField;
        
        private string urovenDuveryField;
        
        private string elOvereniFyzTotoznostiField;
        
        private string[] seznamPoskytovateluOvmField;
        
        private string[] seznamPoskytovateluKategorieOvmField;
        
        private string[] seznamPoskytovatelOvmStatutField;
        
        public string TypKanalu {
            get {
                return this.typKanaluField;
            }
            set {
                this.typKanaluField = value;
            }
        }
        
        public string UrovenDuvery {
            get {
                return this.urovenDuveryField;
            }
            set {
                this.urovenDuveryField = value;
            }
        }
        
        public string ElOvereniFyzTotoznosti {
            get {
                return this.elOvereniFyzTotoznostiField;
            }
            set {
                this.elOvereniFyzTotoznostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelOvm", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovateluOvm {
            get {
                return this.seznamPoskytovateluOvmField;
            }
            set {
                this.seznamPoskytovateluOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelKategorieOvm", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovateluKategorieOvm {
            get {
                return this.seznamPoskytovateluKategorieOvmField;
            }
            set {
                this.seznamPoskytovateluKategorieOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("PoskytovatelOvmStatut", DataType="NMTOKEN", IsNullable=false)]
        public string[] SeznamPoskytovatelOvmStatut {
            get {
                return this.seznamPoskytovatelOvmStatutField;
            }
            set {
                this.seznamPoskytovatelOvmStatutField = value;
            }
        }
    }
}
