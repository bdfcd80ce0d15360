namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class PrilohaType : BinarniDataType {
        private string popisField;

        [System.Xml.Serialization.XmlAttributeAttribute(Form=System.Xml.Schema.XmlSchemaForm.Qualified)]
        public string popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PrilohaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GrafikaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZvukType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VideoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObrazType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EncryptedMessageType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType1))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public partial class BinarniDataType {
        private string dataFormatField;

        private string souborJmenoField;

        private string encodingField;

        private string characterSetField;

        private string kodMIMEField;

        private string objektIDField;

        private System.Xml.XmlAttribute[] anyAttrField;

        private byte[] valueField;

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string dataFormat {
            get {
                return this.dataFormatField;
            }
            set {
                this.dataFormatField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string souborJmeno {
            get {
                return this.souborJmenoField;
            }
            set {
                this.souborJmenoField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string encoding {
            get {
                return this.encodingField;
            }
            set {
                this.encodingField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string characterSet {
            get {
                return this.characterSetField;
            }
            set {
                this.characterSetField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string kodMIME {
            get {
                return this.kodMIMEField;
            }
            set {
                this.kodMIMEField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }

        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return this.anyAttrField;
            }
            set {
                this.anyAttrField = value;
            }
        }

        [System.Xml.Serialization.XmlTextAttribute(DataType="base64Binary")]
        public byte[] Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EncryptedMessageType : BinarniDataType {
        private string keyIdField;

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string keyId {
            get {
                return this.keyIdField;
            }
            set {
                this.keyIdField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="BinarniDataType", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class BinarniDataType1 : BinarniDataType {
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public partial class CastIIIType {
        private PopisTextType2 komentarField;

        public PopisTextType2 Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public partial class RadekType3 {
        private SkladbaRozpoctovaPodseskupeniType polozkaPodseskupeniField;

        private FinancniCastkaType castkaVysvetlovanaField;

        private PopisTextType2 vysvetleniField;

        public SkladbaRozpoctovaPodseskupeniType PolozkaPodseskupeni {
            get {
                return this.polozkaPodseskupeniField;
            }
            set {
                this.polozkaPodseskupeniField = value;
            }
        }

        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }

        public PopisTextType2 Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
    public partial class RadekType2 {
        private PopisTextType titulDotacniField;

        private FinancniCastkaType transferySchvaleneHodnotaField;

        private FinancniCastkaType transferySkutecnostHodnotaField;

        public PopisTextType TitulDotacni {
            get {
                return this.titulDotacniField;
            }
            set {
                this.titulDotacniField = value;
            }
        }

        public FinancniCastkaType TransferySchvaleneHodnota {
            get {
                return this.transferySchvaleneHodnotaField;
            }
            set {
                this.transferySchvaleneHodnotaField = value;
            }
        }

        public FinancniCastkaType TransferySkutecnostHodnota {
            get {
                return this.transferySkutecnostHodnotaField;
            }
            set {
                this.transferySkutecnostHodnotaField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast1RadekType", Namespace="urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
    public partial class Cast1RadekType2 {
        private PartnerSubjektOsobaIdentifikaceType partnerField;

        private UverZapujckaNFVVycetType uverZapujckaNFVField;

        private PopisTextType1 ucelPopisField;

        private MenaKodVycetType menaKodField;

        private FinancniCastkaType uverZapujckaHodnotaField;

        private FinancniCastkaType uverZapujckaCerpaniHodnotaField;

        private FinancniCastkaType uverZapujckaJistinaSplacenaField;

        private FinancniCastkaType uverZapujckaUrokyZaplaceneField;

        private UrokSazbaType urokSazbaField;

        private DatumType smlouvaDatumField;

        private DatumType splatnostDatumField;

        private RuceniZpusobVycetType ruceniZpusobField;

        public PartnerSubjektOsobaIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }

        public UverZapujckaNFVVycetType UverZapujckaNFV {
            get {
                return this.uverZapujckaNFVField;
            }
            set {
                this.uverZapujckaNFVField = value;
            }
        }

        public PopisTextType1 UcelPopis {
            get {
                return this.ucelPopisField;
            }
            set {
                this.ucelPopisField = value;
            }
        }

        public MenaKodVycetType MenaKod {
            get {
                return this.menaKodField;
            }
            set {
                this.menaKodField = value;
            }
        }

        public FinancniCastkaType UverZapujckaHodnota {
            get {
                return this.uverZapujckaHodnotaField;
            }
            set {
                this.uverZapujckaHodnotaField = value;
            }
        }

        public FinancniCastkaType UverZapujckaCerpaniHodnota {
            get {
                return this.uverZapujckaCerpaniHodnotaField;
            }
            set {
                this.uverZapujckaCerpaniHodnotaField = value;
            }
        }

        public FinancniCastkaType UverZapujckaJistinaSplacena {
            get {
                return this.uverZapujckaJistinaSplacenaField;
            }
            set {
                this.uverZapujckaJistinaSplacenaField = value;
            }
        }

        public FinancniCastkaType UverZapujckaUrokyZaplacene {
            get {
                return this.uverZapujckaUrokyZaplaceneField;
            }
            set {
                this.uverZapujckaUrokyZaplaceneField = value;
            }
        }

        public UrokSazbaType UrokSazba {
            get {
                return this.urokSazbaField;
            }
            set {
                this.urokSazbaField = value;
            }
        }

        public DatumType SmlouvaDatum {
            get {
                return this.smlouvaDatumField;
            }
            set {
                this.smlouvaDatumField = value;
            }
        }

        public DatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
            }
        }

        public RuceniZpusobVycetType RuceniZpusob {
            get {
                return this.ruceniZpusobField;
            }
            set {
                this.ruceniZpusobField = value;
            }
        }
    }
}
