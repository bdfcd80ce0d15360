namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using System.Xml.Serialization;
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.CodeDom.Compiler;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisSeznamPusobnostiOvm3:v1")]
    public class RppVypisSeznamPusobnostiOvm3Type : IszrZadostAbstractType {
        
        private RppVypisSeznamPusobnostiOvm3TypeZadost zadostField;
        
        public RppVypisSeznamPusobnostiOvm3TypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }
}
