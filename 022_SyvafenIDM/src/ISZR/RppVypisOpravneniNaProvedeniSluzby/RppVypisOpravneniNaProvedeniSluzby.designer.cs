namespace Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby {
    using System.CodeDom.Compiler;
    using System.Diagnostics;
    using System;
    using System.Xml.Serialization;
    using System.ComponentModel;
    

    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneniNaProvedeniSluzbyType : IszrZadostAbstractType {
        
        private RppVypisOpravneniNaProvedeniSluzbyTypeZadost zadostField;
        
        /// <remarks/>
        public RppVypisOpravneniNaProvedeniSluzbyTypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneniNaProvedeniSluzbyTypeZadost {
        
        private object rppVypisOpravneniNaProvedeniSluzbyDataField;
        
        /// <remarks/>
        public object RppVypisOpravneniNaProvedeniSluzbyData {
            get {
                return this.rppVypisOpravneniNaProvedeniSluzbyDataField;
            }
            set {
                this.rppVypisOpravneniNaProvedeniSluzbyDataField = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public partial class RppVypisAgendu6DataType {
        
        private string kodAgendyField;
        
        private System.DateTime kDatuField;
        
        private bool kDatuFieldSpecified;
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="date")]
        public System.DateTime KDatu {
            get {
                return this.kDatuField;
            }
            set {
                this.kDatuField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool KDatuSpecified {
            get {
                return this.kDatuFieldSpecified;
            }
            set {
                this.kDatuFieldSpecified = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public partial class RppVypisSeznamOvmSpuu2DataType {
        
        private int pocetField;
        
        private bool pocetFieldSpecified;
        
        private object itemField;
        
        /// <remarks/>
        public int Pocet {
            get {
                return this.pocetField;
            }
            set {
                this.pocetField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool PocetSpecified {
            get {
                return this.pocetFieldSpecified;
            }
            set {
                this.pocetFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute("VyberOvm", typeof(OvmVyber2Type))]
        [XmlElementAttribute("VyberSpuu", typeof(SpuuVyber2Type))]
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
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class OvmVyber2Type {
        
        private string identifikatorOvmField;
        
        private string identifikatorOvmEditoraField;
        
        private string identifikatorKategorieOvmField;
        
        private LokalniAifoType aifoField;
        
        private int icoField;
        
        private bool icoFieldSpecified;
        
        private string kodAgendyEditoraField;
        
        private TypOvmType typOvmField;
        
        private bool typOvmFieldSpecified;
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvmEditora {
            get {
                return this.identifikatorOvmEditoraField;
            }
            set {
                this.identifikatorOvmEditoraField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorKategorieOvm {
            get {
                return this.identifikatorKategorieOvmField;
            }
            set {
                this.identifikatorKategorieOvmField = value;
            }
        }
        
        /// <remarks/>
        public LokalniAifoType Aifo {
            get {
                return this.aifoField;
            }
            set {
                this.aifoField = value;
            }
        }
        
        /// <remarks/>
        public int Ico {
            get {
                return this.icoField;
            }
            set {
                this.icoField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool IcoSpecified {
            get {
                return this.icoFieldSpecified;
            }
            set {
                this.icoFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyEditora {
            get {
                return this.kodAgendyEditoraField;
            }
            set {
                this.kodAgendyEditoraField = value;
            }
        }
        
        /// <remarks/>
        public TypOvmType TypOvm {
            get {
                return this.typOvmField;
            }
            set {
                this.typOvmField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool TypOvmSpecified {
            get {
                return this.typOvmFieldSpecified;
            }
            set {
                this.typOvmFieldSpecified = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class LokalniAifoType {
        
        private PrevodAifoStatusType prevodAifoStatusField;
        
        private bool prevodAifoStatusFieldSpecified;
        
        private bool stavOvereniAifoField;
        
        private bool stavOvereniAifoFieldSpecified;
        
        private int valueField;
        
        /// <remarks/>
        [XmlAttributeAttribute()]
        public PrevodAifoStatusType prevodAifoStatus {
            get {
                return this.prevodAifoStatusField;
            }
            set {
                this.prevodAifoStatusField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool prevodAifoStatusSpecified {
            get {
                return this.prevodAifoStatusFieldSpecified;
            }
            set {
                this.prevodAifoStatusFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlAttributeAttribute()]
        public bool stavOvereniAifo {
            get {
                return this.stavOvereniAifoField;
            }
            set {
                this.stavOvereniAifoField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool stavOvereniAifoSpecified {
            get {
                return this.stavOvereniAifoFieldSpecified;
            }
            set {
                this.stavOvereniAifoFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlTextAttribute()]
        public int Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class SpuuVyber2Type {
        
        private string identiifkatorSpuuField;
        
        private string identifikatorOvmEditoraField;
        
        private string identifikatorKategorieSpuuField;
        
        private int icoField;
        
        private bool icoFieldSpecified;
        
        private string kodAgendyEditoraField;
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentiifkatorSpuu {
            get {
                return this.identiifkatorSpuuField;
            }
            set {
                this.identiifkatorSpuuField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvmEditora {
            get {
                return this.identifikatorOvmEditoraField;
            }
            set {
                this.identifikatorOvmEditoraField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorKategorieSpuu {
            get {
                return this.identifikatorKategorieSpuuField;
            }
            set {
                this.identifikatorKategorieSpuuField = value;
            }
        }
        
        /// <remarks/>
        public int Ico {
            get {
                return this.icoField;
            }
            set {
                this.icoField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool IcoSpecified {
            get {
                return this.icoFieldSpecified;
            }
            set {
                this.icoFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyEditora {
            get {
                return this.kodAgendyEditoraField;
            }
            set {
                this.kodAgendyEditoraField = value;
            }
        }
    }
    
    /// <remarks/>
    [GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public partial class RppVypisSeznamAisAgendaDataType {
        
        private string identifikatorOsField;
        
        private string kodAgendyField;
        
        private string kodCinnostiField;
        
        private int kodAisField;
        
        private bool kodAisFieldSpecified;
        
        private System.DateTime kDatuField;
        
        private bool kDatuFieldSpecified;
        
        private int pocetField;
        
        private bool pocetFieldSpecified;
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOs {
            get {
                return this.identifikatorOsField;
            }
            set {
                this.identifikatorOsField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendy {
            get {
                return this.kodAgendyField;
            }
            set {
                this.kodAgendyField = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnosti {
            get {
                return this.kodCinnostiField;
            }
            set {
                this.kodCinnostiField = value;
            }
        }
        
        /// <remarks/>
        public int KodAis {
            get {
                return this.kodAisField;
            }
            set {
                this.kodAisField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool KodAisSpecified {
            get {
                return this.kodAisFieldSpecified;
            }
            set {
                this.kodAisFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [XmlElementAttribute(DataType="date")]
        public System.DateTime KDatu {
            get {
                return this.kDatuField;
            }
            set {
                this.kDatuField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool KDatuSpecified {
            get {
                return this.kDatuFieldSpecified;
            }
            set {
                this.kDatuFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int Pocet {
            get {
                return this.pocetField;
            }
            set {
                this.pocetField = value;
            }
        }
        
        /// <remarks/>
        [XmlIgnoreAttribute()]
        public bool PocetSpecified {
            get {
                return this.pocetFieldSpecified;
            }
            set {
                this.pocetFieldSpecified = value;
            }
        }
    }
}
