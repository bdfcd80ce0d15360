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
namespace Syvafen.KZR.ISZR.AiseoZtotozneni
{

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
  public partial class AdresaPobytuStavType {
    
    /// <summary>
    /// stav and zmenaCas become XML attributes and are written only while their Specified flags are
    /// true. Value becomes the element's text and is always written, so an unset instance sends 0.
    /// </summary>
    private StavType stavField;
    
    private bool stavFieldSpecified;
    
    private System.DateTime zmenaCasField;
    
    private bool zmenaCasFieldSpecified;
    
    private int valueField;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public StavType stav {
      get {
        return this.stavField;
      }
      set {
        this.stavField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool stavSpecified {
      get {
        return this.stavFieldSpecified;
      }
      set {
        this.stavFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public System.DateTime zmenaCas {
      get {
        return this.zmenaCasField;
      }
      set {
        this.zmenaCasField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool zmenaCasSpecified {
      get {
        return this.zmenaCasFieldSpecified;
      }
      set {
        this.zmenaCasFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlTextAttribute()]
    public int Value {
      get {
        return this.valueField;
      }
      set {
        this.valueField = value;
      }
    }
  }

    public partial class AiseoZtotozneniResponseType {
    }

    public partial class DatumNarozeniStavType {
    }

    public partial class DatumPravniMociUmrtiStavType {
    }

    public partial class DatumUmrtiStavType {
    }

    public partial class DokladStavType {
    }

    public partial class DorucovaciAdresaStavType {
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoAbstractType : IszrOdpovedAbstractType
    {
        public MapaAifoType MapaAifo { get; set; }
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
        public MapaAifoType MapaAifo { get; set; }

        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoIdAdrIcoPrvekAbstractType : IszrOdpovedAbstractType
    {

        private MapaAifoType mapaAifoField;

        private SeznamIdAdresType seznamIdAdresField;

        private SeznamIcoTypeIco[] seznamIcoField;

        private SeznamPrvkuTypeOdkazRuian[] seznamPrvkuField;

        /// <remarks/>
        public MapaAifoType MapaAifo
        {
            get
            {
                return this.mapaAifoField;
            }
            set
            {
                this.mapaAifoField = value;
            }
        }

        /// <remarks/>
        public SeznamIdAdresType SeznamIdAdres
        {
            get
            {
                return this.seznamIdAdresField;
            }
            set
            {
                this.seznamIdAdresField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamIcoTypeIco[] SeznamIco
        {
            get
            {
                return this.seznamIcoField;
            }
            set
            {
                this.seznamIcoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("OdkazRuian", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku
        {
            get
            {
                return this.seznamPrvkuField;
            }
            set
            {
                this.seznamPrvkuField = value;
            }
        }
    }

    public partial class IszrOdpovedAifoStAbstractType {
    }

    public partial class IszrOdpovedAifoStIcoAbstractType {
    }

    public partial class IszrOdpovedAifoStIcoPrvekAbstractType {
    }

    public partial class IszrOdpovedAifoStIdAdrAbstractType {
    }

    public partial class IszrOdpovedAifoStIdAdrIcoPrvekAbstractTypeOrgOdpoved {
    }

    public partial class IszrOdpovedIcoAbstractType {
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedIdAdrAbstractType : IszrOdpovedAbstractType
    {
        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    /// <summary>
    /// Abstract response shapes in the IszrAbstract namespace; each adds its payload to the common
    /// response base.
    /// </summary>
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedPrvekAbstractType : IszrOdpovedAbstractType
    {
        /// <summary>
        /// XmlArrayItem maps each array entry to an OdkazRuian element in the RegTypy namespace;
        /// IsNullable false means null entries are not written as xsi:nil.
        /// </summary>
        [XmlArrayItem("OdkazRuian", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku { get; set; }
    }

    public partial class JmenoStavType {
    }

    public partial class MistoNarozeniStavType {
    }

    public partial class MistoUmrtiStavType {
    }

    public partial class ObcanstviStavType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:org:schemas:OrgTypy:v1")]
    public enum OrgAifoStatusDetailType {
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO KOMPROMITOVANO")]
        AIFOKOMPROMITOVANO,
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO ZNEPLATNENO")]
        AIFOZNEPLATNENO,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZMENA ALGORITMU AIFO")]
        ZMENAALGORITMUAIFO,
        
        [System.Xml.Serialization.XmlEnumAttribute("OSOBA SPOJENA")]
        OSOBASPOJENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("OSOBA ROZDELENA")]
        OSOBAROZDELENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("AIFO NENALEZENO")]
        AIFONENALEZENO,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:org:schemas:OrgTypy:v1")]
    public enum OrgStatusDetailType {
        
        [System.Xml.Serialization.XmlEnumAttribute("DAVKA NEPLATNA")]
        DAVKANEPLATNA,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENA ZDROJ AGENDA/AIS")]
        NENALEZENAZDROJAGENDAAIS,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENA CIL AGENDA/AIS")]
        NENALEZENACILAGENDAAIS,
        
        [System.Xml.Serialization.XmlEnumAttribute("NENALEZENO ID ZADOSTI")]
        NENALEZENOIDZADOSTI,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZAZNAM NALEZEN")]
        ZAZNAMNALEZEN,
        
        [System.Xml.Serialization.XmlEnumAttribute("ZAZNAM NENALEZEN")]
        ZAZNAMNENALEZEN,
        
        [System.Xml.Serialization.XmlEnumAttribute("SKUPINA NEEXISTUJE")]
        SKUPINANEEXISTUJE,
        
        [System.Xml.Serialization.XmlEnumAttribute("REGISTRACE SKUPINY NEDOKONCENA")]
        REGISTRACESKUPINYNEDOKONCENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("VNITRNI CHYBA")]
        VNITRNICHYBA,
        
        [System.Xml.Serialization.XmlEnumAttribute("PREKROCENY KOMPROMITACE")]
        PREKROCENYKOMPROMITACE,
        
        [System.Xml.Serialization.XmlEnumAttribute("NEEXISTUJI KLICE")]
        NEEXISTUJIKLICE,
        
        [System.Xml.Serialization.XmlEnumAttribute("STAV NEROZPOZNAN")]
        STAVNEROZPOZNAN,
        
        [System.Xml.Serialization.XmlEnumAttribute("CAS NESPECIFIKOVAN")]
        CASNESPECIFIKOVAN,
        
        [System.Xml.Serialization.XmlEnumAttribute("DYN NELZE AKTIVOVAT")]
        DYNNELZEAKTIVOVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("NELZE DESIFROVAT")]
        NELZEDESIFROVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("STARA KNIHOVNA")]
        STARAKNIHOVNA,
        
        [System.Xml.Serialization.XmlEnumAttribute("UPOZORNENI KNIHOVNY")]
        UPOZORNENIKNIHOVNY,
        
        [System.Xml.Serialization.XmlEnumAttribute("DYN CAS NEPLATNY")]
        DYNCASNEPLATNY,
        
        [System.Xml.Serialization.XmlEnumAttribute("KNIHOVNA NENALEZENA")]
        KNIHOVNANENALEZENA,
        
        [System.Xml.Serialization.XmlEnumAttribute("KNIHOVNU NELZE AKTIVOVAT")]
        KNIHOVNUNELZEAKTIVOVAT,
        
        [System.Xml.Serialization.XmlEnumAttribute("POUZE SIFROVANE AIFO")]
        POUZESIFROVANEAIFO,
        
        [System.Xml.Serialization.XmlEnumAttribute("POUZE NESIFROVANE AIFO")]
        POUZENESIFROVANEAIFO,
    }

    public partial class PrijmeniStavType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum RobUdajType {
        
        AdresaPobytu,
        
        Aifo,
        
        Bok,
        
        DatovaSchranka,
        
        DatumNarozeni,
        
        DatumUmrti,
        
        DatumPravniMociUmrti,
        
        Doklad,
        
        DorucovaciAdresa,
        
        Editor,
        
        Jmeno,
        
        MistoNarozeni,
        
        MistoUmrti,
        
        Obcanstvi,
        
        VyuzitiPoskytnuti,
        
        Prijmeni,
        
        TypOsoby,
        
        Zmeny,
        
        Znepristupneni,
        
        PoskytnutiVyuziti,
        
        PoskytnutiPoskytnuti,
        
        PotlaceniZnepristupneni,
        
        ZnepristupniLog,
        
        ZmenyProDS,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIcoTypeIco
    {

        private bool stavOvereniIcoField;

        private bool stavOvereniIcoFieldSpecified;

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool stavOvereniIco
        {
            get
            {
                return this.stavOvereniIcoField;
            }
            set
            {
                this.stavOvereniIcoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniIcoSpecified
        {
            get
            {
                return this.stavOvereniIcoFieldSpecified;
            }
            set
            {
                this.stavOvereniIcoFieldSpecified = value;
            }
        }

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
    public partial class SeznamIdAdresType
    {

        private SeznamIdAdresTypeAdresniMisto[] adresniMistoField;

        private SeznamIdAdresTypeAdresniLokalita[] adresniLokalitaField;

        private bool nacistDataField;

        private bool nacistDataFieldSpecified;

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

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("AdresniLokalita")]
        public SeznamIdAdresTypeAdresniLokalita[] AdresniLokalita
        {
            get
            {
                return this.adresniLokalitaField;
            }
            set
            {
                this.adresniLokalitaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool nacistData
        {
            get
            {
                return this.nacistDataField;
            }
            set
            {
                this.nacistDataField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool nacistDataSpecified
        {
            get
            {
                return this.nacistDataFieldSpecified;
            }
            set
            {
                this.nacistDataFieldSpecified = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamPrvkuTypeOdkazRuian : IdentifikatorRuianType
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoTypy:v1")]
    public enum VysledekSubKodEOType {
        
        [System.Xml.Serialization.XmlEnumAttribute("RODNE CISLO NENALEZENO")]
        RODNECISLONENALEZENO,
        
        [System.Xml.Serialization.XmlEnumAttribute("SPATNA SYNTAXE RODNEHO CISLA")]
        SPATNASYNTAXERODNEHOCISLA,
        
        [System.Xml.Serialization.XmlEnumAttribute("SPECIFIKACE V POPISU")]
        SPECIFIKACEVPOPISU,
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

        private string kodPrvkuField;

        private TypPrvkuRuianType typPrvkuField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodPrvku
        {
            get
            {
                return this.kodPrvkuField;
            }
            set
            {
                this.kodPrvkuField = value;
            }
        }

        /// <remarks/>
        public TypPrvkuRuianType TypPrvku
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
    public partial class SeznamIdAdresTypeAdresniLokalita
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        private TypAdresniLokalityType typPrvkuField;

        private int valueField;

        public SeznamIdAdresTypeAdresniLokalita()
        {
            this.typPrvkuField = TypAdresniLokalityType.OB;
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
            }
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
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresTypeAdresniMisto
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
            }
        }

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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavOvereniPrvkuRuianType {
        
        existuje,
        
        nenalezen,
        
        zrusen,
    }


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypAdresniLokalityType {
        
        OB,
        
        MP,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypPrvkuRuianType {
        
        PA,
        
        SO,
        
        AD,
    }

    public partial class AiseoZtotozneniType {
    }

    public partial class AiseoZtotozneniTypeZadost {
    }

    public partial class AiseoZtotozneniTypeZadostAiseoZtotozneniData {
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrAiseoZtotozneniBinding", Namespace = "urn:cz:isvs:iszr:services:IszrAiseoZtotozneni:v1")]
    public partial class IszrAiseoZtotozneniService : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrAiseoZtotozneni", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("AiseoZtotozneniResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrAiseoZtotozneni:v1")]
        public AiseoZtotozneniResponseType IszrAiseoZtotozneni([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrAiseoZtotozneni:v1")] AiseoZtotozneniType AiseoZtotozneni)
        {
            object[] results = this.Invoke("IszrAiseoZtotozneni", new object[] { AiseoZtotozneni });
            return (AiseoZtotozneniResponseType)results[0];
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

        private string agendaField;

        private int aisField;

        private bool aisFieldSpecified;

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

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "NMTOKEN")]
        public string agenda
        {
            get
            {
                return this.agendaField;
            }
            set
            {
                this.agendaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public int ais
        {
            get
            {
                return this.aisField;
            }
            set
            {
                this.aisField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool aisSpecified
        {
            get
            {
                return this.aisFieldSpecified;
            }
            set
            {
                this.aisFieldSpecified = value;
            }
        }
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
        
        private byte[] aisKontrolaField;
        
        private byte[] iszrKontrolaField;
        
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
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] AisKontrola {
            get {
                return this.aisKontrolaField;
            }
            set {
                this.aisKontrolaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] IszrKontrola {
            get {
                return this.iszrKontrolaField;
            }
            set {
                this.iszrKontrolaField = value;
            }
        }
    }

    public partial class AiseoZtotozneniResponseType
    {
        public MapaAifoType MapaAifo { get; set; }
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class AiseoZtotozneniType
    {
        public AutorizaceType AutorizaceInfo { get; set; }
        public AiseoZtotozneniTypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }



    public partial class Interfaces {
    }

    public partial class AiseoZtotozneniTypeZadost
    {
        public AiseoZtotozneniTypeZadostAiseoZtotozneniData AiseoZtotozneniData { get; set; }
    }

    public partial class AiseoZtotozneniTypeZadostAiseoZtotozneniData
    {
        public bool DatumNarozeniSpecified { get; set; }
        public bool znepristupniLog { get; set; }
    }

    public partial class AiseoZtotozneniTypeZadostAiseoZtotozneniData
    {
        public DateTime? DatumNarozeni { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
    }

    public partial class DokladStavType
    {
        public bool stavSpecified { get; set; }
        public bool zmenaCasSpecified { get; set; }
    }

    public partial class ObcanstviStavType
    {
        public bool stavSpecified { get; set; }
        public bool zmenaCasSpecified { get; set; }
    }

    public partial class AdresaPobytuStavType
    {
        [System.Xml.Serialization.XmlAttributeAttribute()] public bool adresaUradu { get; set; }
    }

    public partial class DokladStavType
    {
        public string Cislo { get; set; }
        public string Druh { get; set; }
        public Syvafen.IDM.ISZR.StavType stav { get; set; }
        public System.DateTime zmenaCas { get; set; }
    }

    public partial class ObcanstviStavType
    {
        public string Value { get; set; }
        public Syvafen.IDM.ISZR.StavType stav { get; set; }
        public System.DateTime zmenaCas { get; set; }
    }

    public partial class AiseoZtotozneniTypeZadostAiseoZtotozneniData
    {
        public string RC { get; set; }
    }

    public partial class AiseoZtotozneniResponseType
    {
        /// <summary>The ROB answer of the identification: the persons found.</summary>
        public AiseoZtotozneniResponseTypeRobOdpoved RobOdpoved { get; set; }
    }

    public partial class AiseoZtotozneniResponseTypeRobOdpoved
    {
        public RobCtiHromadneAifoDataResponseType RobCtiHromadneAifoDataResponse { get; set; }
    }
}
