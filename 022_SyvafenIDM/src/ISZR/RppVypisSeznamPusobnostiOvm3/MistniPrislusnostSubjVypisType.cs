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
    public class MistniPrislusnostSubjVypisType {
        
        private string typSubjektuField;
        
        private string mistniPrislusnostField;
        
        public string TypSubjektu {
            get {
                return this.typSubjektuField;
            }
            set {
                this.typSubjektuField = value;
            }
        }
        
        public string MistniPrislusnost {
            get {
                return this.mistniPrislusnostField;
            }
            set {
                this.mistniPrislusnostField = value;
            }
        }
    }
}
