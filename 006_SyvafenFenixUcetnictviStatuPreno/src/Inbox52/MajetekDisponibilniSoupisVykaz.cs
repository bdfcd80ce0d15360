using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
    public class MajetekDisponibilniSoupisVykazRadek {
        
        private UcetSyntetickyCisloType ucetSyntetickyField;
        
        private FinancniCastkaKladnaType oceneniHodnotaRealnaField;
        
        private MenaKodVycetType menaField;
        
        private FinancniCastkaKladnaType oceneniMenaCiziField;
        
        private object itemField;
        
        private ZaznamFinancniText60Type poznamkaField;
        
        /// <remarks/>
        public UcetSyntetickyCisloType UcetSynteticky {
            get {
                return this.ucetSyntetickyField;
            }
            set {
                this.ucetSyntetickyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaKladnaType OceneniHodnotaRealna {
            get {
                return this.oceneniHodnotaRealnaField;
            }
            set {
                this.oceneniHodnotaRealnaField = value;
            }
        }
        
        /// <remarks/>
        public MenaKodVycetType Mena {
            get {
                return this.menaField;
            }
            set {
                this.menaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaKladnaType OceneniMenaCizi {
            get {
                return this.oceneniMenaCiziField;
            }
            set {
                this.oceneniMenaCiziField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("LikviditaDatum", typeof(DatumXMLOmezenyRozsahType))]
        [System.Xml.Serialization.XmlElementAttribute("LikviditaTermin", typeof(PocetType))]

        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        /// <remarks/>
        public ZaznamFinancniText60Type Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:AccountTypes:v1")]
    public class UcetSyntetickyCisloType : IdentifikatorType {
    }
}
