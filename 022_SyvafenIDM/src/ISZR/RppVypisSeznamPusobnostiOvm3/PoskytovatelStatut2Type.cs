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
    public class PoskytovatelStatut2Type {
        
        private string identifikatorOvmField;
        
        private string pusobnostField;
        
        private bool odebranoField;
        
        private bool odebranoFieldSpecified;
        
        private MistniPrislusnostSubjVypisType[] seznamMistniPrislusnostSubjField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        public string Pusobnost {
            get {
                return this.pusobnostField;
            }
            set {
                this.pusobnostField = value;
            }
        }
        
        public bool Odebrano {
            get {
                return this.odebranoField;
            }
            set {
                this.odebranoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OdebranoSpecified {
            get {
                return this.odebranoFieldSpecified;
            }
            set {
                this.odebranoFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("MistniPrislusnostSubj", IsNullable=false)]
        public MistniPrislusnostSubjVypisType[] SeznamMistniPrislusnostSubj {
            get {
                return this.seznamMistniPrislusnostSubjField;
            }
            set {
                this.seznamMistniPrislusnostSubjField = value;
            }
        }
    }
}
