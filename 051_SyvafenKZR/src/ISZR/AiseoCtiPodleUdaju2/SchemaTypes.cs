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
namespace Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2
{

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

        // The name the KZR service (039) gives this code; not written to XML.
        [System.Xml.Serialization.XmlIgnoreAttribute()] ChybaData = CHYBA,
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

        private string seznamUdajuField;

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

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrAiseoCtiPodleUdaju2Binding", Namespace = "urn:cz:isvs:iszr:services:IszrAiseoCtiPodleUdaju2:v1")]
    public partial class IszrAiseoCtiPodleUdaju2Service : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrAiseoCtiPodleUdaju2", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("AiseoCtiPodleUdaju2Response", Namespace = "urn:cz:isvs:iszr:schemas:IszrAiseoCtiPodleUdaju2:v1")]
        public AiseoCtiPodleUdaju2ResponseType IszrAiseoCtiPodleUdaju2([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrAiseoCtiPodleUdaju2:v1")] AiseoCtiPodleUdaju2Type AiseoCtiPodleUdaju2)
        {
            object[] results = this.Invoke("IszrAiseoCtiPodleUdaju2", new object[] { AiseoCtiPodleUdaju2 });
            return (AiseoCtiPodleUdaju2ResponseType)results[0];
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

    public partial class AiseoCtiPodleUdaju2Type
    {
        public AutorizaceType AutorizaceInfo { get; set; }
        public AiseoCtiPodleUdaju2TypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2ResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2TypeZadost
    {
        public AiseoCtiPodleUdaju2TypeZadostAiseoCtiPodleUdaju2Data AiseoCtiPodleUdaju2Data { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar
    {
        public DateTime? DatumNarozeni { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar
    {
        public DateTime? DatumNarozeni { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij
    {
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar
    {
        public DateTime? DatumNarozeni { get; set; }
        public string Jmeno { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij
    {
        public string Jmeno { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar
    {
        public string RodneCislo { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2TypeZadostAiseoCtiPodleUdaju2Data
    {
        [System.Xml.Serialization.XmlElementAttribute("Parametr1RCJmPrij", typeof(AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij))]
        [System.Xml.Serialization.XmlElementAttribute("Parametr5RCJmRodPrij", typeof(AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij))]
        [System.Xml.Serialization.XmlElementAttribute("Parametr9JmPrijDatNar", typeof(AiseoCtiPodleUdaju2DataTypeParametr9JmPrijDatNar))]
        [System.Xml.Serialization.XmlElementAttribute("Parametr10JmRodPrijDatNar", typeof(AiseoCtiPodleUdaju2DataTypeParametr10JmRodPrijDatNar))]
        [System.Xml.Serialization.XmlElementAttribute("Parametr12RCJmPrijDatNar", typeof(AiseoCtiPodleUdaju2DataTypeParametr12RCJmPrijDatNar))]
        public object Item { get; set; }
        public TypPorovnaniType typPorovnani { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr1RCJmPrij
    {
        public string RodneCislo { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2DataTypeParametr5RCJmRodPrij
    {
        public string RodneCislo { get; set; }
    }
}

namespace Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2
{
    // Schema types of this service that 039 uses; members as called.

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AdresaEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AiseoCtiAifo2DataResponseV01TypeOsoba
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class DAdresaEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class MatkaEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class MistoManzEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class MistoNarEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class MistoPartEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class MistoUmrEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class OpatrovnikEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class OsobaDatumyEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class OsobaEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class OtecEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class PartnerEOType
    {
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class PravZpusEOType
    {
    }
}

// Members of the schema types above that 039 reads, as their callers use them.
namespace Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2
{
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AdresaDatumyEOType
    {
        public string TPCRDo { get; set; }
        public string TPCROd { get; set; }
    }

    public partial class AdresaEOType
    {
        public string AdrStatutKod { get; set; }
        public string AdrStatutTxt { get; set; }
        public string CObecKod { get; set; }
        public string CObecKodCSU { get; set; }
        public string CObecTxt { get; set; }
        public string CisDomu { get; set; }
        public string CisDomuDruh { get; set; }
        public string CisO { get; set; }
        public string CisOZnak { get; set; }
        public string MCObecKod { get; set; }
        public string MCObecKodCSU { get; set; }
        public string MCObecTxt { get; set; }
        public string ObecKod { get; set; }
        public string ObecKodCSU { get; set; }
        public string ObecTxt { get; set; }
        public string OkresKod { get; set; }
        public string OkresKodCSU { get; set; }
        public string OkresTxt { get; set; }
        public string PSC { get; set; }
        public string SpObecKod { get; set; }
        public string SpObecKodCSU { get; set; }
        public string SpObecTxt { get; set; }
        public string TypPobytuKod { get; set; }
        public string TypPobytuOd { get; set; }
        public string TypPobytuTxt { get; set; }
        public string UliceKod { get; set; }
        public string UliceTxt { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AiseoAplikacniStatusType
    {
        public VysledekKodType VysledekAiseoKodType { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AiseoCtiAifo2DataResponseV01Type
    {
        public AiseoAplikacniStatusType AiseoAplikacniStatus { get; set; }
        public AiseoCtiAifo2DataResponseV01TypeOsoba Osoba { get; set; }
    }

    public partial class AiseoCtiAifo2DataResponseV01TypeOsoba
    {
        public OsobaEOType OsobaEO { get; set; }
    }

    public partial class AiseoCtiPodleUdaju2ResponseType
    {
        public AiseoCtiPodleUdaju2ResponseTypeAiseoOdpoved AiseoOdpoved { get; set; }
        public MapaAifoType MapaAifo { get; set; }
        public AiseoCtiPodleUdaju2ResponseTypeRobOdpoved RobOdpoved { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AiseoCtiPodleUdaju2ResponseTypeAiseoOdpoved
    {
        public AiseoCtiAifo2DataResponseV01Type AiseoCtiAifo2DataResponse { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class AiseoCtiPodleUdaju2ResponseTypeRobOdpoved
    {
        public RobCtiAifoDataResponseType RobCtiAifoDataResponse { get; set; }
        public RobOverHromadneAifoDataResponseType RobOverHromadneAifoDataResponse { get; set; }
    }

    public partial class DAdresaEOType
    {
        public string DAdr { get; set; }
        public string DAdrDo { get; set; }
        public string DAdrOd { get; set; }
        public string DAdrTyp { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class DiteEOType
    {
        public AdresaEOType Adresa { get; set; }
        public LokalniAifoType Aifo { get; set; }
        public DAdresaEOType DAdresa { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public string Jmeno { get; set; }
        public MistoNarEOType MistoNarozeni { get; set; }
        public string Prijmeni { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class JmenoPuvEOType
    {
        public string MJmeno { get; set; }
        public string MJmenoDo { get; set; }
        public string MJmenoStatut { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class ManzPuvEOType
    {
        public string ManzDo { get; set; }
        public string ManzOd { get; set; }
        public string ManzZrus { get; set; }
        public string ManzZrusKod { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class ManzelManzelkaEOType
    {
        public LokalniAifoType Aifo { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class MatkaEOType
    {
        public AdresaEOType Adresa { get; set; }
        public LokalniAifoType Aifo { get; set; }
        public DAdresaEOType DAdresa { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class MistoManzEOType
    {
        public string ManzObec { get; set; }
        public string ManzObecKod { get; set; }
        public string ManzObecKodCsu { get; set; }
        public string ManzStat { get; set; }
        public string ManzStatKod { get; set; }
        public string ManzStatKodCSU { get; set; }
    }

    public partial class MistoNarEOType
    {
        public string MNObecKod { get; set; }
        public string MNObecKodCSU { get; set; }
        public string MNObecTxt { get; set; }
        public string MNOkresKod { get; set; }
        public string MNOkresKodCSU { get; set; }
        public string MNOkresTxt { get; set; }
        public string MNStatKod { get; set; }
        public string MNStatKodCSU { get; set; }
        public string MNStatTxt { get; set; }
    }

    public partial class MistoPartEOType
    {
        public string PartStat { get; set; }
        public string PartStatKod { get; set; }
        public string PartStatKodCSU { get; set; }
        public string PartZObec { get; set; }
        public string PartZObecKod { get; set; }
        public string PartZObecKodCSU { get; set; }
    }

    public partial class MistoUmrEOType
    {
        public string MUObecKod { get; set; }
        public string MUObecKodCSU { get; set; }
        public string MUObecTxt { get; set; }
        public string MUOkresKod { get; set; }
        public string MUOkresKodCSU { get; set; }
        public string MUOkresTxt { get; set; }
        public string MUStatKod { get; set; }
        public string MUStatKodCSU { get; set; }
        public string MUStatTxt { get; set; }
    }

    public partial class OpatrovnikEOType
    {
        public string ZZAdresa1 { get; set; }
        public string ZZAdresa2 { get; set; }
        public string ZZAdresa3 { get; set; }
        public string ZZNazev { get; set; }
        public string ZZRC { get; set; }
    }

    public partial class OsobaDatumyEOType
    {
        public string DatumUZP { get; set; }
        public string ManzDNPMNeex { get; set; }
        public string ManzDNPMNepl { get; set; }
        public string ManzDNPMRozv { get; set; }
        public string ManzZanikUmr { get; set; }
        public string PartDNPMNeex { get; set; }
        public string PartDNPMNepl { get; set; }
        public string PartZanikUmr { get; set; }
        public string PartdDNPMZrus { get; set; }
        public string UmrDatNPM { get; set; }
    }

    public partial class OsobaEOType
    {
        public AdresaDatumyEOType AdresaDatumy { get; set; }
        public AdresaEOType AdresaPob { get; set; }
        public DAdresaEOType DAdresa { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public System.DateTime DatumUmrti { get; set; }
        public bool DatumUmrtiSpecified { get; set; }
        public OsobaDatumyEOType Datumy { get; set; }
        public DiteEOType[] Deti { get; set; }
        public string Jmeno { get; set; }
        public JmenoPuvEOType[] JmenoPuv { get; set; }
        public ManzPuvEOType[] ManzPuv { get; set; }
        public MistoNarEOType MistoNarozeni { get; set; }
        public MistoUmrEOType MistoUmrti { get; set; }
        public OpatrovnikEOType Opatrovnik { get; set; }
        public PartnerPuvEOType[] PartPuv { get; set; }
        public PartnerEOType Partner { get; set; }
        public string Pohlavi { get; set; }
        public PrijPuvEOType[] PrijPuv { get; set; }
        public string Prijmeni { get; set; }
        public string ProhlUmr { get; set; }
        public RPrijPuvEOType[] RPrijPuv { get; set; }
        public string RodStavKod { get; set; }
        public string RodStavPl { get; set; }
        public string RodStavTxt { get; set; }
        public RodiceEOType Rodice { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
        public string StObcanKod { get; set; }
        public string StObcanKodCSU { get; set; }
        public string StObcanTxt { get; set; }
        public System.DateTime StavOsobyDo { get; set; }
        public bool StavOsobyDoSpecified { get; set; }
        public string TypPobytuKod { get; set; }
        public string TypPobytuTxt { get; set; }
        public string UmrCJ { get; set; }
        public string UmrDatNPM { get; set; }
        public string UmrInterval { get; set; }
        public string UmrPlatnost { get; set; }
        public PravZpusEOType Zpusobilost { get; set; }
    }

    public partial class OtecEOType
    {
        public AdresaEOType Adresa { get; set; }
        public LokalniAifoType Aifo { get; set; }
        public DAdresaEOType DAdresa { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    public partial class PartnerEOType
    {
        public AdresaEOType Adresa { get; set; }
        public DAdresaEOType Dadresa { get; set; }
        public ManzelManzelkaEOType ManzelManzelka { get; set; }
        public MistoManzEOType MistoManz { get; set; }
        public MistoPartEOType MistoPart { get; set; }
        public PartnerPartnerkaEOType PartnerPartnerka { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class PartnerPartnerkaEOType
    {
        public LokalniAifoType Aifo { get; set; }
        public System.DateTime DatumNarozeni { get; set; }
        public bool DatumNarozeniSpecified { get; set; }
        public string Jmeno { get; set; }
        public string Prijmeni { get; set; }
        public string RodneCislo { get; set; }
        public string RodnePrijmeni { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class PartnerPuvEOType
    {
        public string PartDo { get; set; }
        public string PartZOd { get; set; }
        public string PartZrus { get; set; }
        public string PartZrusKod { get; set; }
    }

    public partial class PravZpusEOType
    {
        public string OsZpusKod { get; set; }
        public string OsZpusPrOmez { get; set; }
        public string OsZpusPrZbav { get; set; }
        public string OsZpusTxt { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class PrijPuvEOType
    {
        public string MPrijmeni { get; set; }
        public string MPrijmeniDo { get; set; }
        public string MPrijmeniStatut { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RPrijPuvEOType
    {
        public string MRPrijmeni { get; set; }
        public string MRPrijmeniDo { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RobAplikacniStatusType
    {
        public RobAplikacniStatusTypeVysledekDetail[] VysledekDetail { get; set; }
        public VysledekKodType VysledekRobKodType { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RobCtiAifoDataResponseType
    {
        public RobAplikacniStatusType RobAplikacniStatus { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RobOverHromadneAifoDataResponseType
    {
        public RobOverHromadneAifoDataResponseTypeOsoba[] Osoba { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RobOverHromadneAifoDataResponseTypeOsoba
    {
        public LokalniAifoType Aifo { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:aiseo:schemas:AiseoDotazyData:v1")]
    public partial class RodiceEOType
    {
        public MatkaEOType Matka { get; set; }
        public OtecEOType Otec { get; set; }
    }
}
