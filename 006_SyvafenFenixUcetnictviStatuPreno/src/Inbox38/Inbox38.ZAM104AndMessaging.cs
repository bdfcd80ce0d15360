namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    
    
    /// <remarks/>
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

        /// <remarks/>
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganStatniSpravyUstredni {
            get {
                return this.organStatniSpravyUstredniField;
            }
            set {
                this.organStatniSpravyUstredniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganStatniSpravyUstredniZamestnanciPomerPracovni {
            get {
                return this.organStatniSpravyUstredniZamestnanciPomerPracovniField;
            }
            set {
                this.organStatniSpravyUstredniZamestnanciPomerPracovniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganStatniSpravyUstredniPrislusniciVojaci {
            get {
                return this.organStatniSpravyUstredniPrislusniciVojaciField;
            }
            set {
                this.organStatniSpravyUstredniPrislusniciVojaciField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganStatniSpravyUstredniUredniciStatni {
            get {
                return this.organStatniSpravyUstredniUredniciStatniField;
            }
            set {
                this.organStatniSpravyUstredniUredniciStatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganStatniSpravyUstredniOdmenovaniOdvozene {
            get {
                return this.organStatniSpravyUstredniOdmenovaniOdvozeneField;
            }
            set {
                this.organStatniSpravyUstredniOdmenovaniOdvozeneField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSJednotliveStatniSprava {
            get {
                return this.oSSJednotliveStatniSpravaField;
            }
            set {
                this.oSSJednotliveStatniSpravaField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSJednotliveStatniSpravaZamestnanciPomerPracovni {
            get {
                return this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField;
            }
            set {
                this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSJednotliveStatniSpravaPrislusniciVojaci {
            get {
                return this.oSSJednotliveStatniSpravaPrislusniciVojaciField;
            }
            set {
                this.oSSJednotliveStatniSpravaPrislusniciVojaciField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSJednotliveStatniSpravaUredniciStatni {
            get {
                return this.oSSJednotliveStatniSpravaUredniciStatniField;
            }
            set {
                this.oSSJednotliveStatniSpravaUredniciStatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSJednotliveStatniSpravaOdmenovaniOdvozene {
            get {
                return this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField;
            }
            set {
                this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType SOBCPO {
            get {
                return this.sOBCPOField;
            }
            set {
                this.sOBCPOField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType SOBCPOZamestnanciPomerPracovni {
            get {
                return this.sOBCPOZamestnanciPomerPracovniField;
            }
            set {
                this.sOBCPOZamestnanciPomerPracovniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType SOBCPOPrislusniciVojaci {
            get {
                return this.sOBCPOPrislusniciVojaciField;
            }
            set {
                this.sOBCPOPrislusniciVojaciField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType SOBCPOUredniciStatni {
            get {
                return this.sOBCPOUredniciStatniField;
            }
            set {
                this.sOBCPOUredniciStatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType SOBCPOOdmenovaniOdvozene {
            get {
                return this.sOBCPOOdmenovaniOdvozeneField;
            }
            set {
                this.sOBCPOOdmenovaniOdvozeneField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSOstatni {
            get {
                return this.oSSOstatniField;
            }
            set {
                this.oSSOstatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSOstatniZamestnanciPomerPracovni {
            get {
                return this.oSSOstatniZamestnanciPomerPracovniField;
            }
            set {
                this.oSSOstatniZamestnanciPomerPracovniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSOstatniPrislusniciVojaci {
            get {
                return this.oSSOstatniPrislusniciVojaciField;
            }
            set {
                this.oSSOstatniPrislusniciVojaciField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSOstatniUredniciStatni {
            get {
                return this.oSSOstatniUredniciStatniField;
            }
            set {
                this.oSSOstatniUredniciStatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OSSOstatniOdmenovaniOdvozene {
            get {
                return this.oSSOstatniOdmenovaniOdvozeneField;
            }
            set {
                this.oSSOstatniOdmenovaniOdvozeneField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganizacePrispevkoveStatni {
            get {
                return this.organizacePrispevkoveStatniField;
            }
            set {
                this.organizacePrispevkoveStatniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganizacePrispevkoveStatniPomerPracovni {
            get {
                return this.organizacePrispevkoveStatniPomerPracovniField;
            }
            set {
                this.organizacePrispevkoveStatniPomerPracovniField = value;
            }
        }
        
        /// <remarks/>
        public VykazRadekType OrganizacePrispevkoveStatniUredniciStatni {
            get {
                return this.organizacePrispevkoveStatniUredniciStatniField;
            }
            set {
                this.organizacePrispevkoveStatniUredniciStatniField = value;
            }
        }
    }

    /// <remarks/>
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

        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public JednotkyUcetniPrehledType JednotkyUcetniPrehled {
            get {
                return this.jednotkyUcetniPrehledField;
            }
            set {
                this.jednotkyUcetniPrehledField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable=false)]
        public SpoluvlastnikType[] SpoluvlastniciPrehled {
            get {
                return this.spoluvlastniciPrehledField;
            }
            set {
                this.spoluvlastniciPrehledField = value;
            }
        }
        
        /// <remarks/>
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

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageHeaderType {
        
        private MessageIdType1 messageIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private DruhReportuType recordTypeField;

        /// <remarks/>
        public MessageIdType1 MessageId {
            get {
                return this.messageIdField;
            }
            set {
                this.messageIdField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        /// <remarks/>
        public DruhReportuType RecordType {
            get {
                return this.recordTypeField;
            }
            set {
                this.recordTypeField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MessageIdType", Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageIdType1 : IdentifikatorType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaChybaType {
        
        private TextType1 chybaIdField;
        
        private TextType1 chybaTextField;
        
        private TextType1 chybaUrlField;

        /// <remarks/>
        public TextType1 ChybaId {
            get {
                return this.chybaIdField;
            }
            set {
                this.chybaIdField = value;
            }
        }
        
        /// <remarks/>
        public TextType1 ChybaText {
            get {
                return this.chybaTextField;
            }
            set {
                this.chybaTextField = value;
            }
        }
        
        /// <remarks/>
        public TextType1 ChybaUrl {
            get {
                return this.chybaUrlField;
            }
            set {
                this.chybaUrlField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class ZpravaPozadavekType {
        
        private MessageIdType zpravaIdField;

        /// <remarks/>
        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
    }

    /// <remarks/>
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

        /// <remarks/>
        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
        
        /// <remarks/>
        public MessageIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType ZpravaDatumVytvoreni {
            get {
                return this.zpravaDatumVytvoreniField;
            }
            set {
                this.zpravaDatumVytvoreniField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType ZpravaDatumPublikace {
            get {
                return this.zpravaDatumPublikaceField;
            }
            set {
                this.zpravaDatumPublikaceField = value;
            }
        }
        
        /// <remarks/>
        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        /// <remarks/>
        public ZpravaNazevType ZpravaNazev {
            get {
                return this.zpravaNazevField;
            }
            set {
                this.zpravaNazevField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SeznamZpravType {
        
        private ZpravaType[] zpravaField;
        
        private PocetType pocetZpravField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Zprava")]
        public ZpravaType[] Zprava {
            get {
                return this.zpravaField;
            }
            set {
                this.zpravaField = value;
            }
        }
        
        /// <remarks/>
        public PocetType PocetZprav {
            get {
                return this.pocetZpravField;
            }
            set {
                this.pocetZpravField = value;
            }
        }
    }

    /// <remarks/>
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

        /// <remarks/>
        public ZobrazitHromadneZpravyType ZobrazitHromadneZpravy {
            get {
                return this.zobrazitHromadneZpravyField;
            }
            set {
                this.zobrazitHromadneZpravyField = value;
            }
        }
        
        /// <remarks/>
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniOd {
            get {
                return this.zpravaDatumVytvoreniOdField;
            }
            set {
                this.zpravaDatumVytvoreniOdField = value;
            }
        }
        
        /// <remarks/>
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniDo {
            get {
                return this.zpravaDatumVytvoreniDoField;
            }
            set {
                this.zpravaDatumVytvoreniDoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        /// <remarks/>
        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType[] TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        /// <remarks/>
        public MessageIdType DavkaIdZpracovani {
            get {
                return this.davkaIdZpracovaniField;
            }
            set {
                this.davkaIdZpracovaniField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class InboxType {
        
        private object itemField;

        /// <remarks/>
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

    /// <remarks/>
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

        /// <remarks/>
        public DatumCasType Timestamp {
            get {
                return this.timestampField;
            }
            set {
                this.timestampField = value;
            }
        }
        
        /// <remarks/>
        public IdentifikatorType Komponenta {
            get {
                return this.komponentaField;
            }
            set {
                this.komponentaField = value;
            }
        }
        
        /// <remarks/>
        public ZaznamTypType ZaznamTyp {
            get {
                return this.zaznamTypField;
            }
            set {
                this.zaznamTypField = value;
            }
        }
        
        /// <remarks/>
        public TextType ZaznamText {
            get {
                return this.zaznamTextField;
            }
            set {
                this.zaznamTextField = value;
            }
        }
    }

    /// <remarks/>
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

        /// <remarks/>
        public TransactionIdType RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        /// <remarks/>
        public StavIdType StavId {
            get {
                return this.stavIdField;
            }
            set {
                this.stavIdField = value;
            }
        }
        
        /// <remarks/>
        public ZaznamTypType StavTyp {
            get {
                return this.stavTypField;
            }
            set {
                this.stavTypField = value;
            }
        }
        
        /// <remarks/>
        public StavNazevType StavNazev {
            get {
                return this.stavNazevField;
            }
            set {
                this.stavNazevField = value;
            }
        }
        
        /// <remarks/>
        public TextType StavPopis {
            get {
                return this.stavPopisField;
            }
            set {
                this.stavPopisField = value;
            }
        }
        
        /// <remarks/>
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

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeBodyType {
        
        private object itemField;
        
        private string idField;

        /// <remarks/>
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
        
        /// <remarks/>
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

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class SequenceType {
        
        private MessageIdType sequenceIdField;
        
        private string partNumberField;
        
        private string partCountField;

        /// <remarks/>
        public MessageIdType SequenceId {
            get {
                return this.sequenceIdField;
            }
            set {
                this.sequenceIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger")]
        public string PartNumber {
            get {
                return this.partNumberField;
            }
            set {
                this.partNumberField = value;
            }
        }
        
        /// <remarks/>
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

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class AuthenticationType {
        
        private TextType1 identificationField;
        
        private TextType1 passwordField;
        
        private TextType1 methodField;

        /// <remarks/>
        public TextType1 Identification {
            get {
                return this.identificationField;
            }
            set {
                this.identificationField = value;
            }
        }
        
        /// <remarks/>
        public TextType1 Password {
            get {
                return this.passwordField;
            }
            set {
                this.passwordField = value;
            }
        }
        
        /// <remarks/>
        public TextType1 Method {
            get {
                return this.methodField;
            }
            set {
                this.methodField = value;
            }
        }
    }

    /// <remarks/>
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

        /// <remarks/>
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
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjectUnitIdType SubjectUnitId {
            get {
                return this.subjectUnitIdField;
            }
            set {
                this.subjectUnitIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType SubjectName {
            get {
                return this.subjectNameField;
            }
            set {
                this.subjectNameField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ModuleType Module {
            get {
                return this.moduleField;
            }
            set {
                this.moduleField = value;
            }
        }
        
        /// <remarks/>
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

    /// <remarks/>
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

        /// <remarks/>
        public TextType PersonName {
            get {
                return this.personNameField;
            }
            set {
                this.personNameField = value;
            }
        }
        
        /// <remarks/>
        public EmailType Email {
            get {
                return this.emailField;
            }
            set {
                this.emailField = value;
            }
        }
        
        /// <remarks/>
        public PersonIdType PersonId {
            get {
                return this.personIdField;
            }
            set {
                this.personIdField = value;
            }
        }
        
        /// <remarks/>
        public UserNameType UserName {
            get {
                return this.userNameField;
            }
            set {
                this.userNameField = value;
            }
        }
        
        /// <remarks/>
        public KodType CertificateId {
            get {
                return this.certificateIdField;
            }
            set {
                this.certificateIdField = value;
            }
        }
        
        /// <remarks/>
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
