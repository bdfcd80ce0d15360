namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class KRKPrehledType {
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private DatumXMLOmezenyRozsahType kontrolaDatumField;
        
        private StavKRKType kontrolaStavField;
        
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
        
        public DatumXMLOmezenyRozsahType KontrolaDatum {
            get {
                return this.kontrolaDatumField;
            }
            set {
                this.kontrolaDatumField = value;
            }
        }
        
        public StavKRKType KontrolaStav {
            get {
                return this.kontrolaStavField;
            }
            set {
                this.kontrolaStavField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class StavKRKPrehledPozadavekType {
        
        private DatumVykazType datumVykazField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class StavZpracovaniPozadavekType {
        
        private MessageIdType zpravaIdField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamZOOdpovedType {
        
        private SeznamZOOdpovedTypeRadek[] radekField;
        
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public SeznamZOOdpovedTypeRadek[] Radek {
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
    public partial class SeznamZOOdpovedTypeRadek {
        
        private PersonIdType zodpovednaOsobaField;
        
        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;
        
        private TextType zodpovednaOsobaJmenoField;
        
        private TextType poznamkaField;
        
        private DatumType platnostOdField;
        
        private DatumType platnostDoField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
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
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType ZodpovednaOsobaJmeno {
            get {
                return this.zodpovednaOsobaJmenoField;
            }
            set {
                this.zodpovednaOsobaJmenoField = value;
            }
        }
        
        public TextType Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        public DatumType PlatnostOd {
            get {
                return this.platnostOdField;
            }
            set {
                this.platnostOdField = value;
            }
        }
        
        public DatumType PlatnostDo {
            get {
                return this.platnostDoField;
            }
            set {
                this.platnostDoField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamZOPozadavekType {
        
        private SubjektICOType icField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamVykazuOdpovedType {
        
        private SeznamVykazuOdpovedTypeRadek[] radekField;
        
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public SeznamVykazuOdpovedTypeRadek[] Radek {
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
    public partial class SeznamVykazuOdpovedTypeRadek {
        
        private MessageIdType zpravaIdField;
        
        private MessageIdType transactionIdField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private PersonIdType zodpovednaOsobaField;
        
        private DatumCasType vykazDatumPrijetiField;
        
        private StavJednoduchyType vykazStavField;
        
        private StavIdType stavIdField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
        public MessageIdType ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType TransactionId {
            get {
                return this.transactionIdField;
            }
            set {
                this.transactionIdField = value;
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
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
            }
        }
        
        public DatumCasType VykazDatumPrijeti {
            get {
                return this.vykazDatumPrijetiField;
            }
            set {
                this.vykazDatumPrijetiField = value;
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
        
        public StavIdType StavId {
            get {
                return this.stavIdField;
            }
            set {
                this.stavIdField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObvodPrahaStatistickyNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradNazevZkracenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradStatistickyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StatKodOmezenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostNazevZkracenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostStatistickyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObvodPrahaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SpravniObvodPrahaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OkresNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KrajNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OblastNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MestskaCastPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CastObcePredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KrajPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OblastPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektAdresaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UlicePredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MestskaCastKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KatastrKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZakladniSidelniJednotkaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CastObceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OkresKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PozemekBonitaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PSCType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StatKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EkonomickaCinnostNACEKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProdukceCPAKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OrganizacePlatceDPHIndikatorType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NeziskovaInstituceSluzbaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VladniInstituceFunkceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InstitucionalniSektorKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EkonomickaCinnostKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProdukceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(FinancniUradKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektKategorieKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektUradRegistraceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPravniFormaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SchvalovatelOrganType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaSpotrebaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniJednoduchyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PracovniPomerDruhKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniPostaveniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JazykKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDiagnozaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TypDatoveZpravyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JedinecnyIdentifikatorType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MernaJednotkaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MenaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NutsAgregaceType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public partial class KodType {
        
        private string ciselnikIDField;
        
        private string ciselnikSpravceIDField;
        
        private string ciselnikVerzeIDField;
        
        private string kodJmenoField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikID {
            get {
                return this.ciselnikIDField;
            }
            set {
                this.ciselnikIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikSpravceID {
            get {
                return this.ciselnikSpravceIDField;
            }
            set {
                this.ciselnikSpravceIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikVerzeID {
            get {
                return this.ciselnikVerzeIDField;
            }
            set {
                this.ciselnikVerzeIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string kodJmeno {
            get {
                return this.kodJmenoField;
            }
            set {
                this.kodJmenoField = value;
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
        
        [System.Xml.Serialization.XmlTextAttribute(DataType="token")]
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
