namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox41 {
    using System.Xml.Serialization;

    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavKRKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavJednoduchyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType2))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetSyntetickyCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(skpKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DICType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PersonIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjectIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransactionIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModuleType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(URLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EmailType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaSWIFTkodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetIBANcisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SpisCisloJednaciType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(FaxTelefonCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaSpecifickySymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaVariabilniSymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaKonstantniSymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDokladIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CizinecRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadankaIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniVestnikType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniEtrzisteType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniProfilType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UpominkaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(partnerObchodniCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CisloDomovniHodnotaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ParcelaIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloOrientacniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloEvidencniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloPopisneType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZdrojType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZaznamTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SynchronizaceDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DruhReportuType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModulType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFinType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPAPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaVykazUcetniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPKPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KodVykazuPKPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniNENType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniVestnikType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetAnalytickyCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorGuidType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaRozpoctovaSkladbaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ParagrafRozpoctovaSkladbaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikacniCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ucetCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneEUiDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektICOType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPKPCast6Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(vykazCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ComponentNameType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SeverityType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZpravaStatusType))]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class IdentifikatorType : Base.IIdentifikatorType, Base.IValueString {
        
        private string schemaIDField;
        
        private string schemaSpravceIDField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaID {
            get {
                return this.schemaIDField;
            }
            set {
                this.schemaIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaSpravceID {
            get {
                return this.schemaSpravceIDField;
            }
            set {
                this.schemaSpravceIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get {
                return this.jazykKodField;
            }
            set {
                this.jazykKodField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get {
                return this.jazykKodFieldSpecified;
            }
            set {
                this.jazykKodFieldSpecified = value;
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
        
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
}
