namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Xml.Schema;
    using System.ComponentModel;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumCasUdrzbaPosledniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumCasRozsahOdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumCasRozsahDoType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class DatumCasType {
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private System.DateTime valueField;
        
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
        public System.DateTime Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SeznamVykazuPozadavekType {
        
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class SeznamPrirazenychUJOdpovedType {
        
        private SeznamPrirazenychUJOdpovedTypeUcetniJednotka[] ucetniJednotkaField;
        
        [System.Xml.Serialization.XmlElementAttribute("UcetniJednotka")]
        public SeznamPrirazenychUJOdpovedTypeUcetniJednotka[] UcetniJednotka {
            get {
                return this.ucetniJednotkaField;
            }
            set {
                this.ucetniJednotkaField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class SeznamPrirazenychUJOdpovedTypeUcetniJednotka {
        
        private SubjektICOType icField;
        
        private TextType ucetniJednotkaNazevField;
        
        private ZodpovednaOsobaTypType zodpovednaOsobaTypField;
        
        private bool zodpovednaOsobaTypFieldSpecified;
        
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
        public ZodpovednaOsobaTypType ZodpovednaOsobaTyp {
            get {
                return this.zodpovednaOsobaTypField;
            }
            set {
                this.zodpovednaOsobaTypField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ZodpovednaOsobaTypSpecified {
            get {
                return this.zodpovednaOsobaTypFieldSpecified;
            }
            set {
                this.zodpovednaOsobaTypFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PrehledZpracovaniOdpovedType {
        
        private PrehledZpracovaniOdpovedTypeRadek[] radekField;
        
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public PrehledZpracovaniOdpovedTypeRadek[] Radek {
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
    public partial class PrehledZpracovaniOdpovedTypeRadek {
        
        private SubjektICOType icField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private DatumXMLOmezenyRozsahType vykazTerminField;
        
        private StavJednoduchyType vykazStavField;
        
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
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType VykazTermin {
            get {
                return this.vykazTerminField;
            }
            set {
                this.vykazTerminField = value;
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PrehledZpracovaniPozadavekType {
        
        private DatumVykazType datumVykazField;
        
        private SubjektICOType[] icField;
        
        private TypDatoveZpravyType[] typDatoveZpravyField;
        
        private StavJednoduchyType[] vykazStavField;
        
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
        
        [System.Xml.Serialization.XmlElementAttribute("VykazStav")]
        public StavJednoduchyType[] VykazStav {
            get {
                return this.vykazStavField;
            }
            set {
                this.vykazStavField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VMonitorTyp {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniOdpoved", typeof(PrehledZpracovaniOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniPozadavek", typeof(PrehledZpracovaniPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJOdpoved", typeof(SeznamPrirazenychUJOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJPozadavek", typeof(SeznamPrirazenychUJPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuOdpoved", typeof(SeznamVykazuOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuPozadavek", typeof(SeznamVykazuPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOOdpoved", typeof(SeznamZOOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOPozadavek", typeof(SeznamZOPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKOdpoved", typeof(StavKRKOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPozadavek", typeof(StavKRKPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledOdpoved", typeof(StavKRKPrehledOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledPozadavek", typeof(StavKRKPrehledPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavZpracovaniPozadavek", typeof(StavZpracovaniPozadavekType))]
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class RezervaceZmenaOdpovedType {
        
        private PriznakType rezervaceAktualizovanaPriznakField;
        
        private ZpracovaniHlaseniType zpracovaniVysledekField;
        
        public PriznakType RezervaceAktualizovanaPriznak {
            get {
                return this.rezervaceAktualizovanaPriznakField;
            }
            set {
                this.rezervaceAktualizovanaPriznakField = value;
            }
        }
        
        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZaverkaUcetniMimoradnaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PriznakType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZobrazitHromadneZpravyType))]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class IndikatorXmlType {
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private bool valueField;
        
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
        public bool Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
}
