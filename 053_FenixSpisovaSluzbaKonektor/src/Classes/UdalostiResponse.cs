using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://nsess.public.cz/erms/v_02_00", IsNullable=false)]
    public class UdalostiResponse {
        
        private UdalostiResponseZpravy zpravyField;

        public UdalostiResponseZpravy Zpravy {
            get {
                return this.zpravyField;
            }
            set {
                this.zpravyField = value;
            }
        }
    }
}
