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
namespace Syvafen.KZR.ISZR.RosCtiZmeny
{

    public partial class DatumZanikuOpravneniStavResponseType {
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

    public partial class RosCtiZmenyResponseType {
    }

    public partial class UdajeZmenyType {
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

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrRosCtiZmenyBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRosCtiZmeny:v1")]
    public partial class IszrRosCtiZmenyService : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRosCtiZmeny", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RosCtiZmenyResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiZmeny:v1")]
        public RosCtiZmenyResponseType IszrRosCtiZmeny([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiZmeny:v1")] RosCtiZmenyType RosCtiZmeny)
        {
            object[] results = this.Invoke("IszrRosCtiZmeny", new object[] { RosCtiZmeny });
            return (RosCtiZmenyResponseType)results[0];
        }
    }

    [Serializable()]
    [XmlType(IncludeInSchema = false)]
    public enum ItemsChoiceType
    {
        IdZmeny,
        CasZmenyOd,
        KodOvm,
        KodAgendy,
        DatumPlatnostiAgendyOd,
    }

    public partial class RosCtiZmenyDataType {
    }

    public partial class RosCtiZmenyType {
    }

    public partial class RosCtiZmenyTypeZadost {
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

    public partial class RosCtiZmenyType
    {
        public AutorizaceType AutorizaceInfo { get; set; }
        public RosCtiZmenyTypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class RosCtiZmenyResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class WS {
    }

    public partial class RosCtiZmenyTypeZadost
    {
        public RosCtiZmenyDataType RosCtiZmenyData { get; set; }
    }

    public partial class RosCtiZmenyDataType
    {
        [XmlElement("IdZmeny", typeof(long))]
        [XmlElement("CasZmenyOd", typeof(System.DateTime))]
        [XmlChoiceIdentifier("ItemsElementName")]
        public object[] Items { get; set; }
        [XmlElement("ItemsElementName")]
        [XmlIgnore]
        public ItemsChoiceType[] ItemsElementName { get; set; }
    }

    public enum TypZmenyType
    {
        V,
    }

    public partial class RosCtiZmenyDataType
    {
        public TypZmenyType TypZmeny { get; set; }
    }
}
