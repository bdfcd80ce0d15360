using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamZOOdpovedTypeRadek {
        
        private PersonIdType zodpovednaOsobaField;
        
        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;
        
        private TextType zodpovednaOsobaJmenoField;
        
        private TextType poznamkaField;
        
        private DatumType platnostOdField;
        
        private DatumType platnostDoField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public ZodpovednaOsobaTypType ZodpovednaOsobaTyp {
            get {
                return this.zodpovednaOsobaTypField;
            }
            set {
                this.zodpovednaOsobaTypField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType ZodpovednaOsobaJmeno {
            get {
                return this.zodpovednaOsobaJmenoField;
            }
            set {
                this.zodpovednaOsobaJmenoField = value;
            }
        }
        
        /// <remarks/>
        public TextType Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        /// <remarks/>
        public DatumType PlatnostOd {
            get {
                return this.platnostOdField;
            }
            set {
                this.platnostOdField = value;
            }
        }
        
        /// <remarks/>
        public DatumType PlatnostDo {
            get {
                return this.platnostDoField;
            }
            set {
                this.platnostDoField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamZOPozadavekType {
        
        private SubjektICOType icField;
        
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
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamVykazuOdpovedType {
        
        private SeznamVykazuOdpovedTypeRadek[] radekField;
        
        /// <remarks/>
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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class SeznamVykazuOdpovedTypeRadek {
        
        private MessageIdType1 zpravaIdField;
        
        private MessageIdType1 transactionIdField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private PersonIdType zodpovednaOsobaField;
        
        private DatumCasType vykazDatumPrijetiField;
        
        private StavJednoduchyType vykazStavField;
        
        private StavIdType stavIdField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
        public MessageIdType1 ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 TransactionId {
            get {
                return this.transactionIdField;
            }
            set {
                this.transactionIdField = value;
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
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TextType UcetniJednotkaNazev {
            get {
                return this.ucetniJednotkaNazevField;
            }
            set {
                this.ucetniJednotkaNazevField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public PersonIdType ZodpovednaOsoba {
            get {
                return this.zodpovednaOsobaField;
            }
            set {
                this.zodpovednaOsobaField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType VykazDatumPrijeti {
            get {
                return this.vykazDatumPrijetiField;
            }
            set {
                this.vykazDatumPrijetiField = value;
            }
        }
        
        /// <remarks/>
        public StavJednoduchyType VykazStav {
            get {
                return this.vykazStavField;
            }
            set {
                this.vykazStavField = value;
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
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaSpotrebaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniJednoduchyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PracovniPomerDruhKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniPostaveniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JazykKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDiagnozaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TypDatoveZpravyType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SchvalovatelOrganType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JedinecnyIdentifikatorType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MernaJednotkaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MenaKodType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NutsAgregaceType))]
    public class KodType {
        
        private string ciselnikIDField;
        
        private string ciselnikSpravceIDField;
        
        private string ciselnikVerzeIDField;
        
        private string kodJmenoField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikID {
            get {
                return this.ciselnikIDField;
            }
            set {
                this.ciselnikIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikSpravceID {
            get {
                return this.ciselnikSpravceIDField;
            }
            set {
                this.ciselnikSpravceIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikVerzeID {
            get {
                return this.ciselnikVerzeIDField;
            }
            set {
                this.ciselnikVerzeIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string kodJmeno {
            get {
                return this.kodJmenoField;
            }
            set {
                this.kodJmenoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get {
                return this.jazykKodField;
            }
            set {
                this.jazykKodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get {
                return this.jazykKodFieldSpecified;
            }
            set {
                this.jazykKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return this.anyAttrField;
            }
            set {
                this.anyAttrField = value;
            }
        }
        
        /// <remarks/>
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
