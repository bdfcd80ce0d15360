using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://nsess.public.cz/erms/v_02_00")]
    public class UdalostiResponseZpravy {
        
        private Zprava[] zpravaField;

        [System.Xml.Serialization.XmlElementAttribute("Zprava")]
        public Zprava[] Zprava {
            get {
                return this.zpravaField;
            }
            set {
                this.zpravaField = value;
            }
        }
    }
}
