using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;

// Schema and proxy types of this ISZR service that the code uses and the repository lacks. Where the same
// schema type stands in another service's proxy (051, 022), its declaration is repeated here; the others
// and the Iszr*Service proxy class are written from their calls.
namespace Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto
{

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoAbstractType : IszrOdpovedAbstractType
    {
    }

    public partial class IszrOdpovedAifoIcoAbstractType {
    }

    public partial class IszrOdpovedAifoIcoPrvekAbstractType {
    }

    /// <summary>
    /// Carries both an identifier map and an address list; either is left out of the XML when null.
    /// </summary>
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoIdAdrAbstractType : IszrOdpovedAbstractType
    {
    }

    public partial class IszrOdpovedIcoAbstractType {
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedIdAdrAbstractType : IszrOdpovedAbstractType
    {
    }

    /// <summary>
    /// Abstract response shapes in the IszrAbstract namespace; each adds its payload to the common
    /// response base.
    /// </summary>
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedPrvekAbstractType : IszrOdpovedAbstractType
    {
    }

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
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoAbstractType : IszrZadostAbstractType {
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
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
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoAsyncAbstractType : IszrZadostAsyncAbstractType {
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
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(RobCtiAifoType))]
  public abstract partial class IszrZadostRAifoAbstractType : IszrZadostAbstractType {
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostRAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    public partial class RuianVyhledejPrvekAdresniMistoType : IszrZadostAbstractType {
        
        private RuianVyhledejPrvekAdresniMistoTypeZadost zadostField;
        
        /// <remarks/>
        public RuianVyhledejPrvekAdresniMistoTypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresTypeAdresniLokalita
    {

        private TypAdresniLokalityType typPrvkuField;

        public SeznamIdAdresTypeAdresniLokalita()
        {
            this.typPrvkuField = TypAdresniLokalityType.OB;
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        [DefaultValueAttribute(TypAdresniLokalityType.OB)]
        public TypAdresniLokalityType typPrvku
        {
            get
            {
                return this.typPrvkuField;
            }
            set
            {
                this.typPrvkuField = value;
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
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamPrvkuTypeOdkazRuian : IdentifikatorRuianType
    {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:StavebniObjekt:v2")]
    public partial class StavebniObjektType {
        
        private int kodField;

        private bool kodFieldSpecified;

        private int typStavebnihoObjektuKodField;

        private bool typStavebnihoObjektuKodFieldSpecified;

        private CastObceType castObceField;

        private MomcType momcField;
        
        /// <remarks/>
        public int Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int TypStavebnihoObjektuKod {
            get {
                return this.typStavebnihoObjektuKodField;
            }
            set {
                this.typStavebnihoObjektuKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypStavebnihoObjektuKodSpecified {
            get {
                return this.typStavebnihoObjektuKodFieldSpecified;
            }
            set {
                this.typStavebnihoObjektuKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public CastObceType CastObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }
        
        /// <remarks/>
        public MomcType Momc {
            get {
                return this.momcField;
            }
            set {
                this.momcField = value;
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class IdentifikatorRuianType
    {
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
    public abstract partial class IszrZadostBsiAbstractType : IszrZadostAbstractType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostRAifoIcoAbstractType : IszrZadostAbstractType
    {
    }

    public partial class RobCtiAifoType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public partial class RuianCtiPrvekAdresniMisto2Type : IszrZadostAbstractType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypAdresniLokalityType {
        
        OB,
        
        MP,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPodminka:v2")]
    public partial class AdresniMistoPodminkaType {

        private int cisloDomovniField;

        private bool cisloDomovniFieldSpecified;

        private int cisloOrientacniField;

        private bool cisloOrientacniFieldSpecified;

        private string cisloOrientacniPismenoField;

        private int pscField;

        private bool pscFieldSpecified;

        private StavebniObjektType stavebniObjektField;

        private UliceType uliceField;
        
        /// <remarks/>
        public int CisloDomovni {
            get {
                return this.cisloDomovniField;
            }
            set {
                this.cisloDomovniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloDomovniSpecified {
            get {
                return this.cisloDomovniFieldSpecified;
            }
            set {
                this.cisloDomovniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int CisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniSpecified {
            get {
                return this.cisloOrientacniFieldSpecified;
            }
            set {
                this.cisloOrientacniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string CisloOrientacniPismeno {
            get {
                return this.cisloOrientacniPismenoField;
            }
            set {
                this.cisloOrientacniPismenoField = value;
            }
        }
        
        /// <remarks/>
        public int Psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PscSpecified {
            get {
                return this.pscFieldSpecified;
            }
            set {
                this.pscFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public StavebniObjektType StavebniObjekt {
            get {
                return this.stavebniObjektField;
            }
            set {
                this.stavebniObjektField = value;
            }
        }
        
        /// <remarks/>
        public UliceType Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRuianVyhledejPrvekAdresniMistoBinding", Namespace="urn:cz:isvs:iszr:services:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_Completeness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_LogicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_PositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessCommission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessOmission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConceptualConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_DomainConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_FormatConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TopologicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AbsoluteExternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_GriddedDataPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_RelativeInternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicClassificationCorrectness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_NonQuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AccuracyOfATimeMeasurement_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalValidity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConformanceResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Band_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ImageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_CoverageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_FeatureCatalogueDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georectified_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georeferenceable_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_VectorSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_GridSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_StereoMate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_ProductionSeries_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Sensor_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Platform_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Initiative_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Series_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_OtherAggregate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RS_ReferenceSystem_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_SecurityConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_LegalConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DistributionUnits_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_SpatialTemporalExtent_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicBoundingBox_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_BoundingPolygon_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Association_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ServiceIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DataIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PT_LocaleContainer_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeClockPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AngleChoiceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeocentricCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeometricComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CountPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(QuantityPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CategoryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSolidPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiGeometryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConversionPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PassThroughOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConcatenatedOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeneralTransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SingleOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeTopologyComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMetadataPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InlinePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LinearRingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractFeatureMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TemporalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ImageCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EngineeringCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DerivedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjectedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerticalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CompoundCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoVolumePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OmezeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MluvnickeCharakteristikyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransakceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatnostDatKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Number_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVolume_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomTime_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVelocity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomArea_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomScale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomAngle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ScopedName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LocalName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Scale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Angle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Length_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Multiplicity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(extended))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(simple))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoRequestType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OdpovedRozhraniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractObject_Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UnitOfMeasureType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractGMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public partial class IszrRuianVyhledejPrvekAdresniMistoService : System.Web.Services.Protocols.SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        private bool useDefaultCredentialsSetExplicitly;

        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request) {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }
        
        /// <remarks/>
        public IszrRuianVyhledejPrvekAdresniMistoService() {
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRuianVyhledejPrvekAdresniMisto", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RuianVyhledejPrvekAdresniMistoResponse", Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
        public RuianVyhledejPrvekAdresniMistoResponseType IszrRuianVyhledejPrvekAdresniMisto([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")] RuianVyhledejPrvekAdresniMistoType RuianVyhledejPrvekAdresniMisto) {
            object[] results = this.Invoke("IszrRuianVyhledejPrvekAdresniMisto", new object[] {
                        RuianVyhledejPrvekAdresniMisto});
            return ((RuianVyhledejPrvekAdresniMistoResponseType)(results[0]));
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    public partial class RuianVyhledejPrvekAdresniMistoTypeZadost {
        
        private VyhledejAdresniMistoDotazType ruianVyhledejPrvekAdresniMisto2DataField;
        
        /// <remarks/>
        public VyhledejAdresniMistoDotazType RuianVyhledejPrvekAdresniMistoData {
            get {
                return this.ruianVyhledejPrvekAdresniMisto2DataField;
            }
            set {
                this.ruianVyhledejPrvekAdresniMisto2DataField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:VyhledejAdresniMisto:v2")]
    public partial class VyhledejAdresniMistoDotazType {
        
        private AdresniMistoPodminkaType podminkaField;
        
        private AdresniMistoPolozkyBaseType pozadovaneUdajeField;
        
        /// <remarks/>
        public AdresniMistoPodminkaType Podminka {
            get {
                return this.podminkaField;
            }
            set {
                this.podminkaField = value;
            }
        }
        
        /// <remarks/>
        public AdresniMistoPolozkyBaseType PozadovaneUdaje {
            get {
                return this.pozadovaneUdajeField;
            }
            set {
                this.pozadovaneUdajeField = value;
            }
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AsyncDotazDataResponseType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AutorizaceType1
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class BinarniDataType
    {
    }

    public partial class MluvnickeCharakteristikyType {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class OdpovedRozhraniType
    {
    }

    public partial class OmezeniType {
    }

    public partial class PlatnostDatKType {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class PolozkaFrontyType
    {
    }

    public partial class TransakceType {
    }

    public partial class VyhledejAdresniMistoRequestType {
    }

    public partial class VyhledejAdresniMistoResponseType {
    }

    public partial class RuianVyhledejPrvekAdresniMistoResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class UlicePolozkyBaseType
    {
        public bool VsechnyInformace { get; set; }
        public bool VsechnyInformaceSpecified { get; set; }
    }
}
