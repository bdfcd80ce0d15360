namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class EnvelopeType {
        
        private EnvelopeHeaderType envelopeHeaderField;

        private EnvelopeBodyType envelopeBodyField;

        private EnvelopeFooterType envelopeFooterField;

        public EnvelopeHeaderType EnvelopeHeader {
            get {
                return this.envelopeHeaderField;
            }
            set {
                this.envelopeHeaderField = value;
            }
        }

        public EnvelopeBodyType EnvelopeBody {
            get {
                return this.envelopeBodyField;
            }
            set {
                this.envelopeBodyField = value;
            }
        }

        public EnvelopeFooterType EnvelopeFooter {
            get {
                return this.envelopeFooterField;
            }
            set {
                this.envelopeFooterField = value;
            }
        }
    }
}
