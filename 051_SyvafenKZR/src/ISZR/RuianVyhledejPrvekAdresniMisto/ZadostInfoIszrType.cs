using System.Diagnostics;
using System.Xml.Serialization;
using System;
using System.ComponentModel;

namespace Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public class ZadostInfoIszrType : ZadostInfoType {
        
        private int prioritaAisField;
        
        private bool prioritaAisFieldSpecified;

        /// <remarks/>
        public int PrioritaAis {
            get {
                return this.prioritaAisField;
            }
            set {
                this.prioritaAisField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PrioritaAisSpecified {
            get {
                return this.prioritaAisFieldSpecified;
            }
            set {
                this.prioritaAisFieldSpecified = value;
            }
        }
    }
}
