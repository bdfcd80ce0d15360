using System;
using System.Diagnostics;
using System.Xml.Serialization;
using System.Xml.Schema;
using System.ComponentModel;

namespace Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public partial class AutorizaceType {
        
        private int maximalniPocetZaznamuField;
        
        private bool maximalniPocetZaznamuFieldSpecified;
        
        private string seznamUdajuField;
        
        /// <remarks/>
        public int MaximalniPocetZaznamu {
            get {
                return this.maximalniPocetZaznamuField;
            }
            set {
                this.maximalniPocetZaznamuField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MaximalniPocetZaznamuSpecified {
            get {
                return this.maximalniPocetZaznamuFieldSpecified;
            }
            set {
                this.maximalniPocetZaznamuFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string SeznamUdaju {
            get {
                return this.seznamUdajuField;
            }
            set {
                this.seznamUdajuField = value;
            }
        }
    }
}
