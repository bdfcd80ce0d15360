namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamVykazuPozadavekType {
        private DatumVykazType datumVykazField;

        private SubjektICOType[] icField;

        private TypDatoveZpravyType[] typDatoveZpravyField;

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("IC", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType[] IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType[] TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
    }
}
