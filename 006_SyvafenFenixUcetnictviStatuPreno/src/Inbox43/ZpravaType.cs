namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaType {
        
        private MessageIdType zpravaIdField;
        
        private MessageIdType refIdPrenosuField;
        
        private SubjektICOType icField;
        
        private DatumCasType zpravaDatumVytvoreniField;
        
        private DatumCasType zpravaDatumPublikaceField;
        
        private ZpravaStatusType zpravaStatusField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private ZpravaNazevType zpravaNazevField;

        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }

        public MessageIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }

        public DatumCasType ZpravaDatumVytvoreni {
            get {
                return this.zpravaDatumVytvoreniField;
            }
            set {
                this.zpravaDatumVytvoreniField = value;
            }
        }

        public DatumCasType ZpravaDatumPublikace {
            get {
                return this.zpravaDatumPublikaceField;
            }
            set {
                this.zpravaDatumPublikaceField = value;
            }
        }

        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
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

        public ZpravaNazevType ZpravaNazev {
            get {
                return this.zpravaNazevField;
            }
            set {
                this.zpravaNazevField = value;
            }
        }
    }
}
