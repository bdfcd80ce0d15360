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
namespace Syvafen.KZR.ISZR.RobCtiHromadneAifo2
{

    public partial class RobCtiHromadneAifo2ResponseType {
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

        private int lokalniAifoOdField;

        private bool lokalniAifoOdFieldSpecified;

        private bool nacistDataField;

        private bool nacistDataFieldSpecified;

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

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public int lokalniAifoOd
        {
            get
            {
                return this.lokalniAifoOdField;
            }
            set
            {
                this.lokalniAifoOdField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool lokalniAifoOdSpecified
        {
            get
            {
                return this.lokalniAifoOdFieldSpecified;
            }
            set
            {
                this.lokalniAifoOdFieldSpecified = value;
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class OdpovedInfoType
    {

        private System.DateTime casOdpovediField;

        private StatusType statusField;

        private string agendaZadostIdField;

        private string iszrZadostIdField;

        private string regOdpovedIdField;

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

        /// <remarks/>
        public string RegOdpovedId
        {
            get
            {
                return this.regOdpovedIdField;
            }
            set
            {
                this.regOdpovedIdField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2556.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public partial class RobCtiHromadneAifoDataResponseTypeOsoba {
        
        private AdresaPobytuStavType adresaPobytuField;
        
        private LokalniAifoStavType aifoField;
        
        private byte[] aifoKontrolaTypeField;
        
        private DatovaSchrankaStavType1 datovaSchrankaField;
        
        private DatumNarozeniStavType datumNarozeniField;
        
        private DatumPravniMociUmrtiStavType datumPravniMociUmrtiField;
        
        private DatumUmrtiStavType datumUmrtiField;
        
        private DorucovaciAdresaStavType dorucovaciAdresaField;
        
        private JmenoStavType jmenoField;
        
        private MistoNarozeniStavType mistoNarozeniField;
        
        private MistoUmrtiStavType mistoUmrtiField;
        
        private PrijmeniStavType prijmeniField;
        
        private DokladStavType[] dokladyField;
        
        private ObcanstviStavType[] obcanstviField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public AdresaPobytuStavType AdresaPobytu {
            get {
                return this.adresaPobytuField;
            }
            set {
                this.adresaPobytuField = value;
            }
        }
        
        /// <remarks/>
        public LokalniAifoStavType Aifo {
            get {
                return this.aifoField;
            }
            set {
                this.aifoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
        public byte[] AifoKontrolaType {
            get {
                return this.aifoKontrolaTypeField;
            }
            set {
                this.aifoKontrolaTypeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DatovaSchrankaStavType1 DatovaSchranka {
            get {
                return this.datovaSchrankaField;
            }
            set {
                this.datovaSchrankaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DatumNarozeniStavType DatumNarozeni {
            get {
                return this.datumNarozeniField;
            }
            set {
                this.datumNarozeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DatumPravniMociUmrtiStavType DatumPravniMociUmrti {
            get {
                return this.datumPravniMociUmrtiField;
            }
            set {
                this.datumPravniMociUmrtiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DatumUmrtiStavType DatumUmrti {
            get {
                return this.datumUmrtiField;
            }
            set {
                this.datumUmrtiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public DorucovaciAdresaStavType DorucovaciAdresa {
            get {
                return this.dorucovaciAdresaField;
            }
            set {
                this.dorucovaciAdresaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public JmenoStavType Jmeno {
            get {
                return this.jmenoField;
            }
            set {
                this.jmenoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public MistoNarozeniStavType MistoNarozeni {
            get {
                return this.mistoNarozeniField;
            }
            set {
                this.mistoNarozeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public MistoUmrtiStavType MistoUmrti {
            get {
                return this.mistoUmrtiField;
            }
            set {
                this.mistoUmrtiField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
        public PrijmeniStavType Prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Doklady")]
        public DokladStavType[] Doklady {
            get {
                return this.dokladyField;
            }
            set {
                this.dokladyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Obcanstvi")]
        public ObcanstviStavType[] Obcanstvi {
            get {
                return this.obcanstviField;
            }
            set {
                this.obcanstviField = value;
            }
        }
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
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public partial class AutorizaceType
    {
        private int maximalniPocetZaznamuField;

        private bool maximalniPocetZaznamuFieldSpecified;

        private string seznamUdajuField;

        /// <remarks/>
        public int MaximalniPocetZaznamu
        {
            get
            {
                return this.maximalniPocetZaznamuField;
            }
            set
            {
                this.maximalniPocetZaznamuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool MaximalniPocetZaznamuSpecified
        {
            get
            {
                return this.maximalniPocetZaznamuFieldSpecified;
            }
            set
            {
                this.maximalniPocetZaznamuFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string SeznamUdaju
        {
            get
            {
                return this.seznamUdajuField;
            }
            set
            {
                this.seznamUdajuField = value;
            }
        }
    }

	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class CertifikatStavType : CertifikatType, ICertifikatStavType, ICertifikatType {
		
		private Syvafen.IDM.ISZR.StavType stavField;
		
		private bool stavFieldSpecified;
		
		private System.DateTime zmenaCasField;
		
		private bool zmenaCasFieldSpecified;
		
		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public Syvafen.IDM.ISZR.StavType stav {
			get {
				return this.stavField;
			}
			set {
				this.stavField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool stavSpecified {
			get {
				return this.stavFieldSpecified;
			}
			set {
				this.stavFieldSpecified = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public System.DateTime zmenaCas {
			get {
				return this.zmenaCasField;
			}
			set {
				this.zmenaCasField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool zmenaCasSpecified {
			get {
				return this.zmenaCasFieldSpecified;
			}
			set {
				this.zmenaCasFieldSpecified = value;
			}
		}
	}

    public partial class DokladStavType {
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRobCtiHromadneAifo2Binding", Namespace = "urn:cz:isvs:iszr:services:IszrRobCtiHromadneAifo2:v1")]
    public partial class IszrRobCtiHromadneAifo2Service : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRobCtiHromadneAifo2", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RobCtiHromadneAifo2Response", Namespace = "urn:cz:isvs:iszr:schemas:IszrRobCtiHromadneAifo2:v1")]
        public RobCtiHromadneAifo2ResponseType IszrRobCtiHromadneAifo2([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRobCtiHromadneAifo2:v1")] RobCtiHromadneAifo2Type RobCtiHromadneAifo2)
        {
            object[] results = this.Invoke("IszrRobCtiHromadneAifo2", new object[] { RobCtiHromadneAifo2 });
            return (RobCtiHromadneAifo2ResponseType)results[0];
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class LokalniAifoType
    {

        private PrevodAifoStatusType prevodAifoStatusField;

        private bool prevodAifoStatusFieldSpecified;

        private bool stavOvereniAifoField;

        private bool stavOvereniAifoFieldSpecified;

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public PrevodAifoStatusType prevodAifoStatus
        {
            get
            {
                return this.prevodAifoStatusField;
            }
            set
            {
                this.prevodAifoStatusField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool prevodAifoStatusSpecified
        {
            get
            {
                return this.prevodAifoStatusFieldSpecified;
            }
            set
            {
                this.prevodAifoStatusFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool stavOvereniAifo
        {
            get
            {
                return this.stavOvereniAifoField;
            }
            set
            {
                this.stavOvereniAifoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniAifoSpecified
        {
            get
            {
                return this.stavOvereniAifoFieldSpecified;
            }
            set
            {
                this.stavOvereniAifoFieldSpecified = value;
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

	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class MistoCrType
	{
		[XmlAttribute]
		public bool obec { get; set; }

		[XmlIgnore]
		public bool obecSpecified { get; set; }

		[XmlText]
		public int Value { get; set; }
	}

	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class MistoSvetType
	{
		public string MistoSvet { get; set; }

		public int Stat { get; set; }
	}

    public partial class ObcanstviStavType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public static class OmezeniSvepravnostiType {
        public const Syvafen.KZR.ISZR.OmezeniSvepravnostiType ano = Syvafen.KZR.ISZR.OmezeniSvepravnostiType.ano;
        public const Syvafen.KZR.ISZR.OmezeniSvepravnostiType ne = Syvafen.KZR.ISZR.OmezeniSvepravnostiType.ne;
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public static class PohlaviType {
        public const Syvafen.KZR.ISZR.PohlaviType muz = Syvafen.KZR.ISZR.PohlaviType.muz;
        public const Syvafen.KZR.ISZR.PohlaviType zena = Syvafen.KZR.ISZR.PohlaviType.zena;
        public const Syvafen.KZR.ISZR.PohlaviType neurceno = Syvafen.KZR.ISZR.PohlaviType.neurceno;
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

    public partial class RobCtiHromadneAifo2Type {
    }

    public partial class RobCtiHromadneAifo2TypeZadost {
    }

    public partial class RobCtiHromadneAifoDataType {
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.Tools.ServiceModel.Svcutil", "8.0.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public static class RodinnyStavPartnerstviType {
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType SVOBODNYSVOBODNA = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.SVOBODNYSVOBODNA;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ZENATYVDANA = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ZENATYVDANA;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ROZVEDENYROZVEDENA = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ROZVEDENYROZVEDENA;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ZANIKLEMANZELSTVI = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ZANIKLEMANZELSTVI;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType VDOVECVDOVA = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.VDOVECVDOVA;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType PARTNERSTVI = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.PARTNERSTVI;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ZANIKLEPARTNERSTVIROZHODNUTIM = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ZANIKLEPARTNERSTVIROZHODNUTIM;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ZANIKLEPARTNERSTVI = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ZANIKLEPARTNERSTVI;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ZANIKLEPARTNERSTVISMRTI = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ZANIKLEPARTNERSTVISMRTI;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType ODLOUCENYODLOUCENA = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.ODLOUCENYODLOUCENA;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType B = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.B;
        public const Syvafen.KZR.ISZR.RodinnyStavPartnerstviType C = Syvafen.KZR.ISZR.RodinnyStavPartnerstviType.C;
    }

    /// <summary>The register's StavType is the shared one of the IDM library (Syvafen.IDM.ISZR.StavType); its values under this service's name.</summary>
    public static class StavType {
        public const Syvafen.IDM.ISZR.StavType spravny = Syvafen.IDM.ISZR.StavType.spravny;
        public const Syvafen.IDM.ISZR.StavType nespravny = Syvafen.IDM.ISZR.StavType.nespravny;
        public const Syvafen.IDM.ISZR.StavType nedefinovany = Syvafen.IDM.ISZR.StavType.nedefinovany;
        public const Syvafen.IDM.ISZR.StavType nespravnyTvar = Syvafen.IDM.ISZR.StavType.nespravnyTvar;
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public static class TypDorucovaciAdresyType {
        public const Syvafen.KZR.ISZR.TypDorucovaciAdresyType adresaCrOdkaz = Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaCrOdkaz;
        public const Syvafen.KZR.ISZR.TypDorucovaciAdresyType adresaCrOdkazProstrednik = Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaCrOdkazProstrednik;
        public const Syvafen.KZR.ISZR.TypDorucovaciAdresyType adresaCrText = Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaCrText;
        public const Syvafen.KZR.ISZR.TypDorucovaciAdresyType adresaSvet = Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaSvet;
        public const Syvafen.KZR.ISZR.TypDorucovaciAdresyType adresaPostovniPrihradky = Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaPostovniPrihradky;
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

    public partial class RobCtiHromadneAifo2ResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class RobCtiHromadneAifo2Type
    {
        public AutorizaceType AutorizaceInfo { get; set; }
        public MapaAifoType MapaAifo { get; set; }
        public RobCtiHromadneAifo2TypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class RobCtiHromadneAifo2TypeZadost
    {
        public RobCtiHromadneAifoDataType RobCtiHromadneAifo2Data { get; set; }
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

    public partial class RobCtiHromadneAifoDataResponseTypeOsoba
    {
        public EmailStavType Email { get; set; }
        public OmezeniSvepravnostiStavType OmezeniSvepravnosti { get; set; }
        public PohlaviStavType Pohlavi { get; set; }
        public RodinnyStavPartnerstviStavType RodinnyStavPartnerstvi { get; set; }
        public RodnePrijmeniStavType RodnePrijmeni { get; set; }
        public TelefonStavType Telefon { get; set; }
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

    public partial class RobCtiHromadneAifoDataResponseTypeOsoba
    {
        public CertifikatStavType[] Certifikaty { get; set; }
    }

    public partial class CertifikatStavType
    {
        /// <summary>Serial number of the certificate.</summary>
        public long Item { get; set; }
    }

    public partial class DokladStavType
    {
        public System.DateTime PlatnostDo { get; set; }
        [System.Xml.Serialization.XmlIgnore]
        public bool PlatnostDoSpecified { get; set; }
    }
}
