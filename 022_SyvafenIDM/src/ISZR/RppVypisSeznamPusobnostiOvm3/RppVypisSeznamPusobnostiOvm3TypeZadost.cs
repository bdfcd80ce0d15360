namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using System.Xml.Serialization;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System;
    using System.ComponentModel;
    using System.CodeDom.Compiler;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm3:v1")]
    public class RppVypisSeznamPusobnostiOvm3TypeZadost {
        
        private RppVypisSeznamPusobnostiOvm3DataType rppVypisSeznamPusobnostiOvm3DataField;
        
        public RppVypisSeznamPusobnostiOvm3DataType RppVypisSeznamPusobnostiOvm3Data {
            get {
                return this.rppVypisSeznamPusobnostiOvm3DataField;
            }
            set {
                this.rppVypisSeznamPusobnostiOvm3DataField = value;
            }
        }
    }
}
