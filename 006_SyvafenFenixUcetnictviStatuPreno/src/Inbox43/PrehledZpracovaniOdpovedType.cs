namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class PrehledZpracovaniOdpovedType {
        private PrehledZpracovaniOdpovedTypeRadek[] radekField;

        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public PrehledZpracovaniOdpovedTypeRadek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class PrehledZpracovaniOdpovedTypeRadek {
        private SubjektICOType icField;

        private TypDatoveZpravyType typDatoveZpravyField;

        private DatumXMLOmezenyRozsahType vykazTerminField;

        private StavJednoduchyType vykazStavField;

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
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }

        public DatumXMLOmezenyRozsahType VykazTermin {
            get {
                return this.vykazTerminField;
            }
            set {
                this.vykazTerminField = value;
            }
        }

        public StavJednoduchyType VykazStav {
            get {
                return this.vykazStavField;
            }
            set {
                this.vykazStavField = value;
            }
        }
    }
}
