namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    public partial class VykazZAM104 {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazRadekType organStatniSpravyUstredniField;
        
        private VykazRadekType organStatniSpravyUstredniZamestnanciPomerPracovniField;
        
        private VykazRadekType organStatniSpravyUstredniPrislusniciVojaciField;
        
        private VykazRadekType organStatniSpravyUstredniUredniciStatniField;
        
        private VykazRadekType organStatniSpravyUstredniOdmenovaniOdvozeneField;
        
        private VykazRadekType oSSJednotliveStatniSpravaField;
        
        private VykazRadekType oSSJednotliveStatniSpravaZamestnanciPomerPracovniField;
        
        private VykazRadekType oSSJednotliveStatniSpravaPrislusniciVojaciField;
        
        private VykazRadekType oSSJednotliveStatniSpravaUredniciStatniField;
        
        private VykazRadekType oSSJednotliveStatniSpravaOdmenovaniOdvozeneField;
        
        private VykazRadekType sOBCPOField;
        
        private VykazRadekType sOBCPOZamestnanciPomerPracovniField;
        
        private VykazRadekType sOBCPOPrislusniciVojaciField;
        
        private VykazRadekType sOBCPOUredniciStatniField;
        
        private VykazRadekType sOBCPOOdmenovaniOdvozeneField;
        
        private VykazRadekType oSSOstatniField;
        
        private VykazRadekType oSSOstatniZamestnanciPomerPracovniField;
        
        private VykazRadekType oSSOstatniPrislusniciVojaciField;
        
        private VykazRadekType oSSOstatniUredniciStatniField;
        
        private VykazRadekType oSSOstatniOdmenovaniOdvozeneField;
        
        private VykazRadekType organizacePrispevkoveStatniField;
        
        private VykazRadekType organizacePrispevkoveStatniPomerPracovniField;
        
        private VykazRadekType organizacePrispevkoveStatniUredniciStatniField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredni {
            get {
                return this.organStatniSpravyUstredniField;
            }
            set {
                this.organStatniSpravyUstredniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniZamestnanciPomerPracovni {
            get {
                return this.organStatniSpravyUstredniZamestnanciPomerPracovniField;
            }
            set {
                this.organStatniSpravyUstredniZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniPrislusniciVojaci {
            get {
                return this.organStatniSpravyUstredniPrislusniciVojaciField;
            }
            set {
                this.organStatniSpravyUstredniPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniUredniciStatni {
            get {
                return this.organStatniSpravyUstredniUredniciStatniField;
            }
            set {
                this.organStatniSpravyUstredniUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniOdmenovaniOdvozene {
            get {
                return this.organStatniSpravyUstredniOdmenovaniOdvozeneField;
            }
            set {
                this.organStatniSpravyUstredniOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSprava {
            get {
                return this.oSSJednotliveStatniSpravaField;
            }
            set {
                this.oSSJednotliveStatniSpravaField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaZamestnanciPomerPracovni {
            get {
                return this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField;
            }
            set {
                this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaPrislusniciVojaci {
            get {
                return this.oSSJednotliveStatniSpravaPrislusniciVojaciField;
            }
            set {
                this.oSSJednotliveStatniSpravaPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaUredniciStatni {
            get {
                return this.oSSJednotliveStatniSpravaUredniciStatniField;
            }
            set {
                this.oSSJednotliveStatniSpravaUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaOdmenovaniOdvozene {
            get {
                return this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField;
            }
            set {
                this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType SOBCPO {
            get {
                return this.sOBCPOField;
            }
            set {
                this.sOBCPOField = value;
            }
        }
        
        public VykazRadekType SOBCPOZamestnanciPomerPracovni {
            get {
                return this.sOBCPOZamestnanciPomerPracovniField;
            }
            set {
                this.sOBCPOZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType SOBCPOPrislusniciVojaci {
            get {
                return this.sOBCPOPrislusniciVojaciField;
            }
            set {
                this.sOBCPOPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType SOBCPOUredniciStatni {
            get {
                return this.sOBCPOUredniciStatniField;
            }
            set {
                this.sOBCPOUredniciStatniField = value;
            }
        }
        
        public VykazRadekType SOBCPOOdmenovaniOdvozene {
            get {
                return this.sOBCPOOdmenovaniOdvozeneField;
            }
            set {
                this.sOBCPOOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OSSOstatni {
            get {
                return this.oSSOstatniField;
            }
            set {
                this.oSSOstatniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniZamestnanciPomerPracovni {
            get {
                return this.oSSOstatniZamestnanciPomerPracovniField;
            }
            set {
                this.oSSOstatniZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniPrislusniciVojaci {
            get {
                return this.oSSOstatniPrislusniciVojaciField;
            }
            set {
                this.oSSOstatniPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OSSOstatniUredniciStatni {
            get {
                return this.oSSOstatniUredniciStatniField;
            }
            set {
                this.oSSOstatniUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniOdmenovaniOdvozene {
            get {
                return this.oSSOstatniOdmenovaniOdvozeneField;
            }
            set {
                this.oSSOstatniOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatni {
            get {
                return this.organizacePrispevkoveStatniField;
            }
            set {
                this.organizacePrispevkoveStatniField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatniPomerPracovni {
            get {
                return this.organizacePrispevkoveStatniPomerPracovniField;
            }
            set {
                this.organizacePrispevkoveStatniPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatniUredniciStatni {
            get {
                return this.organizacePrispevkoveStatniUredniciStatniField;
            }
            set {
                this.organizacePrispevkoveStatniUredniciStatniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public partial class SeznamUJDKCS {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private JednotkyUcetniPrehledType jednotkyUcetniPrehledField;
        
        private SpoluvlastnikType[] spoluvlastniciPrehledField;
        
        private DobrovolnySvazekObciClenType[] dobrovolnySvazekObciClenovePrehledField;
        
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public JednotkyUcetniPrehledType JednotkyUcetniPrehled {
            get {
                return this.jednotkyUcetniPrehledField;
            }
            set {
                this.jednotkyUcetniPrehledField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable=false)]
        public SpoluvlastnikType[] SpoluvlastniciPrehled {
            get {
                return this.spoluvlastniciPrehledField;
            }
            set {
                this.spoluvlastniciPrehledField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("DobrovolnySvazekObciClen", IsNullable=false)]
        public DobrovolnySvazekObciClenType[] DobrovolnySvazekObciClenovePrehled {
            get {
                return this.dobrovolnySvazekObciClenovePrehledField;
            }
            set {
                this.dobrovolnySvazekObciClenovePrehledField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageHeaderType {
        
        private MessageIdType1 messageIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private DruhReportuType recordTypeField;
        
        public MessageIdType1 MessageId {
            get {
                return this.messageIdField;
            }
            set {
                this.messageIdField = value;
            }
        }
        
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        public DruhReportuType RecordType {
            get {
                return this.recordTypeField;
            }
            set {
                this.recordTypeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MessageIdType", Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageIdType1 : IdentifikatorType {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaChybaType {
        
        private TextType1 chybaIdField;
        
        private TextType1 chybaTextField;
        
        private TextType1 chybaUrlField;
        
        public TextType1 ChybaId {
            get {
                return this.chybaIdField;
            }
            set {
                this.chybaIdField = value;
            }
        }
        
        public TextType1 ChybaText {
            get {
                return this.chybaTextField;
            }
            set {
                this.chybaTextField = value;
            }
        }
        
        public TextType1 ChybaUrl {
            get {
                return this.chybaUrlField;
            }
            set {
                this.chybaUrlField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaPozadavekType {
        
        private MessageIdType zpravaIdField;
        
        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SeznamZpravType {
        
        private ZpravaType[] zpravaField;
        
        private PocetType pocetZpravField;
        
        [System.Xml.Serialization.XmlElementAttribute("Zprava")]
        public ZpravaType[] Zprava {
            get {
                return this.zpravaField;
            }
            set {
                this.zpravaField = value;
            }
        }
        
        public PocetType PocetZprav {
            get {
                return this.pocetZpravField;
            }
            set {
                this.pocetZpravField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SeznamZpravPozadavekType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class InboxType {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", typeof(SeznamZpravPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", typeof(SeznamZpravType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", typeof(ZpravaChybaType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", typeof(ZpravaPozadavekType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class DetailZpracovaniType {
        
        private DatumCasType timestampField;
        
        private IdentifikatorType komponentaField;
        
        private ZaznamTypType zaznamTypField;
        
        private TextType zaznamTextField;
        
        public DatumCasType Timestamp {
            get {
                return this.timestampField;
            }
            set {
                this.timestampField = value;
            }
        }
        
        public IdentifikatorType Komponenta {
            get {
                return this.komponentaField;
            }
            set {
                this.komponentaField = value;
            }
        }
        
        public ZaznamTypType ZaznamTyp {
            get {
                return this.zaznamTypField;
            }
            set {
                this.zaznamTypField = value;
            }
        }
        
        public TextType ZaznamText {
            get {
                return this.zaznamTextField;
            }
            set {
                this.zaznamTextField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class StavZpracovaniType {
        
        private TransactionIdType refIdPrenosuField;
        
        private StavIdType stavIdField;
        
        private ZaznamTypType stavTypField;
        
        private StavNazevType stavNazevField;
        
        private TextType stavPopisField;
        
        private DetailZpracovaniType[] detailyZpracovaniField;
        
        public TransactionIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        public StavIdType StavId {
            get {
                return this.stavIdField;
            }
            set {
                this.stavIdField = value;
            }
        }
        
        public ZaznamTypType StavTyp {
            get {
                return this.stavTypField;
            }
            set {
                this.stavTypField = value;
            }
        }
        
        public StavNazevType StavNazev {
            get {
                return this.stavNazevField;
            }
            set {
                this.stavNazevField = value;
            }
        }
        
        public TextType StavPopis {
            get {
                return this.stavPopisField;
            }
            set {
                this.stavPopisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("DetailZpracovani", IsNullable=false)]
        public DetailZpracovaniType[] DetailyZpracovani {
            get {
                return this.detailyZpracovaniField;
            }
            set {
                this.detailyZpracovaniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeBodyType {
        
        private object itemField;
        
        private string idField;
        
        [System.Xml.Serialization.XmlElementAttribute("VMonitor", typeof(VMonitorTyp), Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
        [System.Xml.Serialization.XmlElementAttribute("Message", typeof(MessageType), Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
        [System.Xml.Serialization.XmlElementAttribute("StavZpracovani", typeof(StavZpracovaniType), Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
        [System.Xml.Serialization.XmlElementAttribute("BinarniData", typeof(BinarniDataType1))]
        [System.Xml.Serialization.XmlElementAttribute("Inbox", typeof(InboxType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaTest", typeof(ZpravaTestType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaRisre", typeof(RisreZpravaType), Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="ID")]
        public string ID {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SequenceType {
        
        private MessageIdType sequenceIdField;
        
        private string partNumberField;
        
        private string partCountField;
        
        public MessageIdType SequenceId {
            get {
                return this.sequenceIdField;
            }
            set {
                this.sequenceIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PartNumber {
            get {
                return this.partNumberField;
            }
            set {
                this.partNumberField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PartCount {
            get {
                return this.partCountField;
            }
            set {
                this.partCountField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class AuthenticationType {
        
        private TextType1 identificationField;
        
        private TextType1 passwordField;
        
        private TextType1 methodField;
        
        public TextType1 Identification {
            get {
                return this.identificationField;
            }
            set {
                this.identificationField = value;
            }
        }
        
        public TextType1 Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
            }
        }
        
        public TextType1 Method {
            get {
                return this.methodField;
            }
            set {
                this.methodField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class RecipientSubjectType {
        
        private IdentifikatorType itemField;
        
        private SubjectUnitIdType subjectUnitIdField;
        
        private TextType subjectNameField;
        
        private ModuleType moduleField;
        
        private PersonType responsiblePersonField;
        
        [System.Xml.Serialization.XmlElementAttribute("IC", typeof(SubjektICOType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SubjectId", typeof(SubjectIdType), Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonType ResponsiblePerson {
            get {
                return this.responsiblePersonField;
            }
            set {
                this.responsiblePersonField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public partial class PersonType {
        
        private TextType personNameField;
        
        private EmailType emailField;
        
        private PersonIdType personIdField;
        
        private UserNameType userNameField;
        
        private KodType certificateIdField;
        
        private FaxTelefonCisloType[] phoneNumberField;
        
        public TextType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
            }
        }
        
        public EmailType Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }
        
        public PersonIdType PersonId {
            get {
                return this.personIdField;
            }
            set {
                this.personIdField = value;
            }
        }
        
        public UserNameType UserName {
            get {
                return this.userNameField;
            }
            set {
                this.userNameField = value;
            }
        }
        
        public KodType CertificateId {
            get {
                return this.certificateIdField;
            }
            set {
                this.certificateIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("PhoneNumber")]
        public FaxTelefonCisloType[] PhoneNumber {
            get {
                return this.phoneNumberField;
            }
            set {
                this.phoneNumberField = value;
            }
        }
    }
}
