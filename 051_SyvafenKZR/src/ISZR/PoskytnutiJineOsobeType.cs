namespace Syvafen.KZR.ISZR 
{
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class PoskytnutiJineOsobeType {
        
        private long idSouhlasuField;
        
        private bool idSouhlasuFieldSpecified;
        
        private System.DateTime souhlasCasField;
        
        private bool souhlasCasFieldSpecified;
        
        private object itemField;
        
        private string datovaSchrankaPoskytnutiField;
        
        private long seznamUdajuPoskytnutiField;
        
        private bool seznamUdajuPoskytnutiFieldSpecified;
        
        /// <remarks/>
        public long IdSouhlasu {
            get {
                return this.idSouhlasuField;
            }
            set {
                this.idSouhlasuField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdSouhlasuSpecified {
            get {
                return this.idSouhlasuFieldSpecified;
            }
            set {
                this.idSouhlasuFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public System.DateTime SouhlasCas {
            get {
                return this.souhlasCasField;
            }
            set {
                this.souhlasCasField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SouhlasCasSpecified {
            get {
                return this.souhlasCasFieldSpecified;
            }
            set {
                this.souhlasCasFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AifoPoskytnuti", typeof(LokalniAifoType))]
        [System.Xml.Serialization.XmlElementAttribute("IcoPoskytnuti", typeof(int))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        public string DatovaSchrankaPoskytnuti {
            get {
                return this.datovaSchrankaPoskytnutiField;
            }
            set {
                this.datovaSchrankaPoskytnutiField = value;
            }
        }
        
        /// <remarks/>
        public long SeznamUdajuPoskytnuti {
            get {
                return this.seznamUdajuPoskytnutiField;
            }
            set {
                this.seznamUdajuPoskytnutiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SeznamUdajuPoskytnutiSpecified {
            get {
                return this.seznamUdajuPoskytnutiFieldSpecified;
            }
            set {
                this.seznamUdajuPoskytnutiFieldSpecified = value;
            }
        }
    }
}
