using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://nsess.public.cz/erms/v_02_00", IsNullable=false)]
    public class UdalostiRequest {
        
        private tUdalostiSyn udalostiField;
        
        private string zdrojField;
        
        private string cilField;

        public tUdalostiSyn Udalosti {
            get {
                return this.udalostiField;
            }
            set {
                this.udalostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string Cil {
            get {
                return this.cilField;
            }
            set {
                this.cilField = value;
            }
        }
    }
}
