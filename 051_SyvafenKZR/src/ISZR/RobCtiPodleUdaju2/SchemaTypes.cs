using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;

// Schema and proxy types of this ISZR service that the code uses and the repository lacks. Where the same
// schema type stands in another service's proxy (051, 022), its declaration is repeated here; the others
// and the Iszr*Service proxy class are written from their calls.
namespace Syvafen.KZR.ISZR.RobCtiPodleUdaju2
{

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostBsiAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RuianCtiPrvekAdresniMisto2Type))]
    public abstract partial class IszrZadostAbstractType : IszrZadostAsyncAbstractType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class MapaAifoType
    {

        private PrevodAifoType[] itemsField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PrevodAifo")]
        public PrevodAifoType[] Items
        {
            get
            {
                return this.itemsField;
            }
            set
            {
                this.itemsField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class OdpovedInfoType
    {

        private System.DateTime casOdpovediField;

        private StatusType statusField;

        private string agendaZadostIdField;

        private string iszrZadostIdField;

        /// <remarks/>
        public System.DateTime CasOdpovedi
        {
            get
            {
                return this.casOdpovediField;
            }
            set
            {
                this.casOdpovediField = value;
            }
        }

        /// <remarks/>
        public StatusType Status
        {
            get
            {
                return this.statusField;
            }
            set
            {
                this.statusField = value;
            }
        }

        /// <remarks/>
        public string AgendaZadostId
        {
            get
            {
                return this.agendaZadostIdField;
            }
            set
            {
                this.agendaZadostIdField = value;
            }
        }

        /// <remarks/>
        public string IszrZadostId
        {
            get
            {
                return this.iszrZadostIdField;
            }
            set
            {
                this.iszrZadostIdField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIcoTypeIco
    {
    }



  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoIcoAbstractType : IszrZadostAbstractType {
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoIdAdrAbstractType : IszrZadostAbstractType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoPrvekAbstractType : IszrZadostAbstractType {
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoIdAdrAbstractType : IszrZadostAbstractType {
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoAsyncAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoAsyncAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoAsyncAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostBsiAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RuianVyhledejPrvekAdresniMisto2Type))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAsyncAbstractType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostBsiAbstractType : IszrZadostAbstractType {
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostIcoAbstractType : IszrZadostAbstractType {
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostIdAdrAbstractType : IszrZadostAbstractType {
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostPrvekAbstractType : IszrZadostAbstractType {
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostRIdAdrAbstractType : IszrZadostAbstractType {
  }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public partial class RuianCtiPrvekAdresniMisto2Type : IszrZadostAbstractType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class StatusType
    {

        private VysledekKodType vysledekKodField;

        private StatusTypeVysledekDetail[] vysledekDetailField;

        /// <remarks/>
        public VysledekKodType VysledekKod
        {
            get
            {
                return this.vysledekKodField;
            }
            set
            {
                this.vysledekKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("VysledekDetail")]
        public StatusTypeVysledekDetail[] VysledekDetail
        {
            get
            {
                return this.vysledekDetailField;
            }
            set
            {
                this.vysledekDetailField = value;
            }
        }
    }


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoAsyncAbstractType : IszrZadostAsyncAbstractType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostRAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto2:v1")]
    public partial class RuianVyhledejPrvekAdresniMisto2Type : IszrZadostAbstractType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresType
    {

        private SeznamIdAdresTypeAdresniMisto[] adresniMistoField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AdresniMisto")]
        public SeznamIdAdresTypeAdresniMisto[] AdresniMisto
        {
            get
            {
                return this.adresniMistoField;
            }
            set
            {
                this.adresniMistoField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class StatusTypeVysledekDetail
    {

        private VysledekSubKodType vysledekSubKodField;

        private string vysledekPopisField;

        private SystemType puvodceField;

        private SystemType prijemceField;

        /// <remarks/>
        public VysledekSubKodType VysledekSubKod
        {
            get
            {
                return this.vysledekSubKodField;
            }
            set
            {
                this.vysledekSubKodField = value;
            }
        }

        /// <remarks/>
        public string VysledekPopis
        {
            get
            {
                return this.vysledekPopisField;
            }
            set
            {
                this.vysledekPopisField = value;
            }
        }

        /// <remarks/>
        public SystemType Puvodce
        {
            get
            {
                return this.puvodceField;
            }
            set
            {
                this.puvodceField = value;
            }
        }

        /// <remarks/>
        public SystemType Prijemce
        {
            get
            {
                return this.prijemceField;
            }
            set
            {
                this.prijemceField = value;
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekKodType {
        
        /// <remarks/>
        OK,
        
        /// <remarks/>
        CHYBA,
        
        /// <remarks/>
        VAROVANI,

        // The name the KZR service (039) gives this code; not written to XML.
        [System.Xml.Serialization.XmlIgnoreAttribute()] AISOVS_ISZRP_OK = OK,
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public partial class ZadostInfoIszrType : ZadostInfoType, global::Syvafen.IDM.ISZR.Interfaces.IZadostInfoIszrType {
    
    /// <summary>
    /// PrioritaAis follows the same rule as Ais: it is written only while PrioritaAisSpecified is
    /// true. ZadostInfoType lists this subclass in XmlInclude so it can travel as xsi:type through
    /// a ZadostInfoType reference.
    /// </summary>
    private int prioritaAisField;
    
    private bool prioritaAisFieldSpecified;
    
    /// <remarks/>
    public int PrioritaAis {
      get {
        return this.prioritaAisField;
      }
      set {
        this.prioritaAisField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool PrioritaAisSpecified {
      get {
        return this.prioritaAisFieldSpecified;
      }
      set {
        this.prioritaAisFieldSpecified = value;
      }
    }
  }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresTypeAdresniMisto
    {

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public int Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SystemType
    {

        private object itemField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Agenda", typeof(string), DataType = "NMTOKEN")]
        [System.Xml.Serialization.XmlElementAttribute("Ais", typeof(int))]
        [System.Xml.Serialization.XmlElementAttribute("Registr", typeof(SystemTypeRegistr))]
        public object Item
        {
            get
            {
                return this.itemField;
            }
            set
            {
                this.itemField = value;
            }
        }
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekSubKodType {
        
        /// <remarks/>
        [XmlEnum("PREKROCEN CAS")]
        PREKROCENCAS,
        
        /// <remarks/>
        [XmlEnum("PREKROCEN SEZNAM")]
        PREKROCENSEZNAM,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI EGON")]
        NENIOPRAVNENIEGON,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI")]
        NENIOPRAVNENI,
        
        /// <remarks/>
        [XmlEnum("AIFO NEEXISTUJE")]
        AIFONEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("AIFO ZRUSENO")]
        AIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ZIFO ZRUSENO")]
        ZIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ADRESA NEEXISTUJE")]
        ADRESANEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("ADRESA SMAZANA")]
        ADRESASMAZANA,
        
        /// <remarks/>
        [XmlEnum("JENOM ASYNC")]
        JENOMASYNC,
        
        /// <remarks/>
        [XmlEnum("MIMO PORADI")]
        MIMOPORADI,
        
        /// <remarks/>
        [XmlEnum("NEPLATNY CAS")]
        NEPLATNYCAS,
        
        /// <remarks/>
        [XmlEnum("STARSI VERZE")]
        STARSIVERZE,
        
        /// <remarks/>
        [XmlEnum("NEPLATNA VERZE")]
        NEPLATNAVERZE,
        
        /// <remarks/>
        [XmlEnum("DUPLICITNI ZADOST")]
        DUPLICITNIZADOST,
        
        /// <remarks/>
        [XmlEnum("NENI IMPLEMENTOVANO")]
        NENIIMPLEMENTOVANO,
        
        /// <remarks/>
        [XmlEnum("NENI K DISPOZICI")]
        NENIKDISPOZICI,
        
        /// <remarks/>
        NENALEZENO,
        
        /// <remarks/>
        [XmlEnum("PROBIHA ZPRACOVANI")]
        PROBIHAZPRACOVANI,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI DATA")]
        NEVALIDNIDATA,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI ZADOST")]
        NEVALIDNIZADOST,
        
        /// <remarks/>
        [XmlEnum("APLIKACNI CHYBA")]
        APLIKACNICHYBA,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI REGISTRU")]
        CHYBAVOLANIREGISTRU,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI AIS")]
        CHYBAVOLANIAIS,

        /// <remarks/>
        [XmlEnum("SPECIFIKACE V POPISU")]
        SPECIFIKACEVPOPISU,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoIszrType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class ZadostInfoType {
        
        private System.DateTime casZadostiField;
        
        private string agendaField;
        
        private string agendovaRoleField;
        
        private string ovmField;
        
        private int aisField;
        
        private bool aisFieldSpecified;

        private string subjektField;

        private string uzivatelField;
        
        private string duvodUcelField;
        
        private string agendaZadostIdField;
        
        private string predchoziZadostIdField;
        
        private string iszrZadostIdField;
        
        /// <remarks/>
        public System.DateTime CasZadosti {
            get {
                return this.casZadostiField;
            }
            set {
                this.casZadostiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Agenda {
            get {
                return this.agendaField;
            }
            set {
                this.agendaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string AgendovaRole {
            get {
                return this.agendovaRoleField;
            }
            set {
                this.agendovaRoleField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Ovm {
            get {
                return this.ovmField;
            }
            set {
                this.ovmField = value;
            }
        }
        
        /// <remarks/>
        public int Ais {
            get {
                return this.aisField;
            }
            set {
                this.aisField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool AisSpecified {
            get {
                return this.aisFieldSpecified;
            }
            set {
                this.aisFieldSpecified = value;
            }
        }

        public string Subjekt {
            get {
                return this.subjektField;
            }
            set {
                this.subjektField = value;
            }
        }

        public string Uzivatel {
            get {
                return this.uzivatelField;
            }
            set {
                this.uzivatelField = value;
            }
        }
        
        /// <remarks/>
        public string DuvodUcel {
            get {
                return this.duvodUcelField;
            }
            set {
                this.duvodUcelField = value;
            }
        }
        
        /// <remarks/>
        public string AgendaZadostId {
            get {
                return this.agendaZadostIdField;
            }
            set {
                this.agendaZadostIdField = value;
            }
        }
        
        /// <remarks/>
        public string PredchoziZadostId {
            get {
                return this.predchoziZadostIdField;
            }
            set {
                this.predchoziZadostIdField = value;
            }
        }
        
        /// <remarks/>
        public string IszrZadostId {
            get {
                return this.iszrZadostIdField;
            }
            set {
                this.iszrZadostIdField = value;
            }
        }
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum SystemTypeRegistr {
        
        /// <remarks/>
        ISZR,
        
        /// <remarks/>
        RPP,
        
        /// <remarks/>
        ROB,
        
        /// <remarks/>
        ROS,
        
        /// <remarks/>
        RUIAN,
        
        /// <remarks/>
        ORG,
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRobCtiPodleUdaju2Binding", Namespace = "urn:cz:isvs:iszr:services:IszrRobCtiPodleUdaju2:v1")]
    public partial class IszrRobCtiPodleUdaju2Service : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRobCtiPodleUdaju2", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RobCtiPodleUdaju2Response", Namespace = "urn:cz:isvs:iszr:schemas:IszrRobCtiPodleUdaju2:v1")]
        public RobCtiPodleUdaju2ResponseType IszrRobCtiPodleUdaju2([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRobCtiPodleUdaju2:v1")] RobCtiPodleUdaju2Type RobCtiPodleUdaju2)
        {
            object[] results = this.Invoke("IszrRobCtiPodleUdaju2", new object[] { RobCtiPodleUdaju2 });
            return (RobCtiPodleUdaju2ResponseType)results[0];
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class PrevodAifoType
    {

        private LokalniAifoType lokalniAifoField;

        private byte[] globalniAifoField;

        /// <remarks/>
        public LokalniAifoType LokalniAifo
        {
            get
            {
                return this.lokalniAifoField;
            }
            set
            {
                this.lokalniAifoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "base64Binary")]
        public byte[] GlobalniAifo
        {
            get
            {
                return this.globalniAifoField;
            }
            set
            {
                this.globalniAifoField = value;
            }
        }
    }

    /// <summary>Result of the call: the OK code of VysledekKodType.</summary>
    public static class VysledekType {
        public const VysledekKodType OK = VysledekKodType.OK;
    }

    public partial class RobCtiPodleUdaju2Type
    {
        public AutorizaceType AutorizaceInfo { get; set; }
        public SeznamIdAdresType SeznamIdAdres { get; set; }
        public RobCtiPodleUdaju2TypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class RobCtiPodleUdaju2ResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class RobCtiPodleUdaju2TypeZadost
    {
        public RobCtiPodleUdaju2DataType RobCtiPodleUdaju2Data { get; set; }
    }

    public partial class RobCtiPodleUdaju2DataType
    {
        public AdresaPobytuType AdresaPobytu { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public bool DatumUmrtiSpecified { get; set; }
        public DokladType Doklad { get; set; }
    }

    public partial class RobCtiPodleUdaju2DataType
    {
        public DateTime? DatumNarozeni { get; set; }
        public DateTime? DatumUmrti { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class RobCtiPodleUdaju2DataType
    {
        public string DatovaSchrankaId { get; set; }
        public object Item { get; set; }
        public string VydavatelCertifikatu { get; set; }
        public TypPorovnaniType typPorovnani { get; set; }
    }

    public partial class DokladType
    {
        public string Cislo { get; set; }
        public string Druh { get; set; }
    }
}

namespace Syvafen.KZR.ISZR.RobCtiPodleUdaju2
{
    // Schema types of this service that 039 uses; members as called.

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class CertifikatStavType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class DokladStavType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class RobCtiPodleUdajuDataResponseTypeOsoba
    {
    }
}

// Members of the schema types above that 039 reads, as their callers use them.
namespace Syvafen.KZR.ISZR.RobCtiPodleUdaju2
{
    public partial class CertifikatStavType
    {
        public object Item { get; set; }
        public System.DateTime OdvolanoOd { get; set; }
        public bool OdvolanoOdSpecified { get; set; }
        public System.DateTime PlatnostDo { get; set; }
        public string Vydavatel { get; set; }
        public Syvafen.IDM.ISZR.StavType stav { get; set; }
        public bool stavSpecified { get; set; }
        public System.DateTime zmenaCas { get; set; }
        public bool zmenaCasSpecified { get; set; }
    }

    public partial class DokladStavType
    {
        public string Cislo { get; set; }
        public string Druh { get; set; }
        public System.DateTime PlatnostDo { get; set; }
        public Syvafen.IDM.ISZR.StavType stav { get; set; }
        public bool stavSpecified { get; set; }
        public System.DateTime zmenaCas { get; set; }
        public bool zmenaCasSpecified { get; set; }
    }

    public partial class RobCtiPodleUdaju2ResponseType
    {
        public MapaAifoType MapaAifo { get; set; }
        public RobCtiPodleUdaju2ResponseTypeRobOdpoved RobOdpoved { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class RobCtiPodleUdaju2ResponseTypeRobOdpoved
    {
        public RobCtiPodleUdajuDataResponseType RobCtiPodleUdaju2DataResponse { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class RobCtiPodleUdajuDataResponseType
    {
        public RobCtiPodleUdajuDataResponseTypeOsoba[] Osoba { get; set; }
        public RobAplikacniStatusType RobAplikacniStatus { get; set; }
    }

    public partial class RobCtiPodleUdajuDataResponseTypeOsoba
    {
        public AdresaPobytuStavType AdresaPobytu { get; set; }
        public LokalniAifoStavType Aifo { get; set; }
        public CertifikatStavType[] Certifikaty { get; set; }
        public DatovaSchrankaStavType DatovaSchranka { get; set; }
        public DatumNarozeniStavType DatumNarozeni { get; set; }
        public DatumPravniMociUmrtiStavType DatumPravniMociUmrti { get; set; }
        public DatumUmrtiStavType DatumUmrti { get; set; }
        public DokladStavType[] Doklady { get; set; }
        public DorucovaciAdresaStavType DorucovaciAdresa { get; set; }
        public EmailStavType Email { get; set; }
        public JmenoStavType Jmeno { get; set; }
        public MistoNarozeniStavType MistoNarozeni { get; set; }
        public MistoUmrtiStavType MistoUmrti { get; set; }
        public ObcanstviStavType[] Obcanstvi { get; set; }
        public OmezeniSvepravnostiStavType OmezeniSvepravnosti { get; set; }
        public PohlaviStavType Pohlavi { get; set; }
        public PrijmeniStavType Prijmeni { get; set; }
        public RodinnyStavPartnerstviStavType RodinnyStavPartnerstvi { get; set; }
        public RodnePrijmeniStavType RodnePrijmeni { get; set; }
        public TelefonStavType Telefon { get; set; }
    }
}
