namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SeznamZpravPozadavekType {
        
        private ZobrazitHromadneZpravyType zobrazitHromadneZpravyField;
        
        private DatumXMLOmezenyRozsahType zpravaDatumVytvoreniOdField;
        
        private DatumXMLOmezenyRozsahType zpravaDatumVytvoreniDoField;
        
        private SubjektICOType icField;
        
        private ZpravaStatusType zpravaStatusField;
        
        private TypDatoveZpravyType[] typDatoveZpravyField;
        
        private MessageIdType davkaIdZpracovaniField;
        
        public ZobrazitHromadneZpravyType ZobrazitHromadneZpravy {
            get {
                return this.zobrazitHromadneZpravyField;
            }
            set {
                this.zobrazitHromadneZpravyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniOd {
            get {
                return this.zpravaDatumVytvoreniOdField;
            }
            set {
                this.zpravaDatumVytvoreniOdField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniDo {
            get {
                return this.zpravaDatumVytvoreniDoField;
            }
            set {
                this.zpravaDatumVytvoreniDoField = value;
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
        
        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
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
        
        public MessageIdType DavkaIdZpracovani {
            get {
                return this.davkaIdZpracovaniField;
            }
            set {
                this.davkaIdZpracovaniField = value;
            }
        }
    }
}
