namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamPrirazenychUJOdpovedType {
        private SeznamPrirazenychUJOdpovedTypeUcetniJednotka[] ucetniJednotkaField;

        [System.Xml.Serialization.XmlElementAttribute("UcetniJednotka")]
        public SeznamPrirazenychUJOdpovedTypeUcetniJednotka[] UcetniJednotka {
            get {
                return this.ucetniJednotkaField;
            }
            set {
                this.ucetniJednotkaField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamPrirazenychUJOdpovedTypeUcetniJednotka {

        private SubjektICOType icField;

        private TextType ucetniJednotkaNazevField;

        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;

        private bool zodpovednaOsobaTypFieldSpecified;

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ZodpovednaOsobaTypType ZodpovednaOsobaTyp {
            get {
                return this.zodpovednaOsobaTypField;
            }
            set {
                this.zodpovednaOsobaTypField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ZodpovednaOsobaTypSpecified {
            get {
                return this.zodpovednaOsobaTypFieldSpecified;
            }
            set {
                this.zodpovednaOsobaTypFieldSpecified = value;
            }
        }
    }
}
