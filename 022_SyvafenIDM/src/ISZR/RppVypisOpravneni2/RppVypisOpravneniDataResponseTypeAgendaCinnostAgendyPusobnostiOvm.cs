namespace Syvafen.IDM.ISZR.RppVypisOpravneni2 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public partial class RppVypisOpravneniDataResponseTypeAgendaCinnostAgendyPusobnostiOvm {
        
        private string kodCinnostiAgendyField;
        
        private RppVypisOpravneniDataResponseTypeAgendaCinnostAgendyPusobnostiOvmSluzba[] seznamSluzebField;
        
        private RppVypisOpravneniDataResponseTypeAgendaCinnostAgendyPusobnostiOvmAis[] seznamAisField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnostiAgendy {
            get {
                return this.kodCinnostiAgendyField;
            }
            set {
                this.kodCinnostiAgendyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Sluzba", IsNullable=false)]
        public RppVypisOpravneniDataResponseTypeAgendaCinnostAgendyPusobnostiOvmSluzba[] SeznamSluzeb {
            get {
                return this.seznamSluzebField;
            }
            set {
                this.seznamSluzebField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Ais", IsNullable=false)]
        public RppVypisOpravneniDataResponseTypeAgendaCinnostAgendyPusobnostiOvmAis[] SeznamAis {
            get {
                return this.seznamAisField;
            }
            set {
                this.seznamAisField = value;
            }
        }
        
        /// <summary>
        /// Vrací textovou reprezentaci XML modelu pro snazší ladění.
        /// </summary>
        public override string ToString() {
            return KodCinnostiAgendy + " -> " + base.ToString();
        }

    }
}
