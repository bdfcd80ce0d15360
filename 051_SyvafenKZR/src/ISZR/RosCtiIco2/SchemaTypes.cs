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
namespace Syvafen.KZR.ISZR.RosCtiIco2
{

    public partial class RosCtiIco2ResponseType {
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
    [WebServiceBinding(Name = "IszrRosCtiIco2Binding", Namespace = "urn:cz:isvs:iszr:services:IszrRosCtiIco2:v1")]
    public partial class IszrRosCtiIco2Service : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrRosCtiIco2", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("RosCtiIco2Response", Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiIco2:v1")]
        public RosCtiIco2ResponseType IszrRosCtiIco2([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiIco2:v1")] RosCtiIco2Type RosCtiIco2)
        {
            object[] results = this.Invoke("IszrRosCtiIco2", new object[] { RosCtiIco2 });
            return (RosCtiIco2ResponseType)results[0];
        }
    }

    public partial class RosCtiIco2DataType {
    }

    public partial class RosCtiIco2Type {
    }

    public partial class RosCtiIco2TypeZadost {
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

    public partial class RosCtiIco2Type
    {
        public RosCtiIco2.AutorizaceType AutorizaceInfo { get; set; }
        public RosCtiIco2TypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class RosCtiIco2TypeZadost
    {
        public RosCtiIco2DataType RosCtiIco2Data { get; set; }
    }

    public partial class RosCtiIco2ResponseType
    {
        public Syvafen.IDM.ISZR.OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class RosCtiIco2DataType
    {
        public int Ico { get; set; }
    }
}

namespace Syvafen.KZR.ISZR.RosCtiIco2
{
    // Schema types of this service that 039 uses; members as called.

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class PravnickaOsobaStavResponse2Type
    {
    }
}

// Members of the schema types above that 039 reads, as their callers use them.
namespace Syvafen.KZR.ISZR.RosCtiIco2
{
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class AdresaType
    {
        [XmlElement("AdresniMistoKod", typeof(int))]
        [XmlElement("AdresaTextem", typeof(string))]
        public object Item { get; set; }
        [XmlAttribute] public StavRosType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class DatumStavType
    {
        [XmlText(DataType = "date")] public System.DateTime Value { get; set; }
        [XmlAttribute] public StavRosType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class FoStavType
    {
        [XmlElement("Aifo", typeof(LokalniAifoType))]
        public object Item { get; set; }
        [XmlAttribute] public FoStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class NazevOsobyStavType
    {
        [XmlText] public string Value { get; set; }
        [XmlAttribute] public NazevOsobyStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class OsobaAgendyStavResponseType
    {
        public AdresaType AdresaSidla { get; set; }
        public DatumStavType DatumVznikuOpravneni { get; set; }
        public DatumStavType DatumZanikuOpravneni { get; set; }
        public NazevOsobyStavType NazevOsoby { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class PravniFormaStavResponseType
    {
        public int KodPravniFormy { get; set; }
        [XmlAttribute] public PravniFormaStavResponseTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class PravniStavStavResponseType
    {
        public int KodPravnihoStavu { get; set; }
        [XmlAttribute] public PravniStavStavResponseTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    public partial class PravnickaOsobaStavResponse2Type
    {
        [XmlElement("DatovaSchranka")] public DatovaSchrankaStavType[] DatoveSchranky { get; set; }
        public int Ico { get; set; }
        public OsobaAgendyStavResponseType OsobaAgendy { get; set; }
        public PravniFormaStavResponseType PravniForma { get; set; }
        public PravniStavStavResponseType PravniStav { get; set; }
        [XmlElement("Provozovna")] public ProvozovnaStavType[] Provozovny { get; set; }
        [XmlElement("StatutarniOrgan")] public StatOrganZastupceStavResponseType[] StatutarniOrgany { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class ProvozovnaStavType
    {
        public AdresaType AdresaProvozovny { get; set; }
        [XmlElement(DataType = "date", IsNullable = true)] public System.DateTime? DatumUkonceniCinnosti { get; set; }
        [XmlElement(DataType = "date", IsNullable = true)] public System.DateTime? DatumZahajeniCinnosti { get; set; }
        public decimal Icp { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public partial class StatOrganZastupceStavResponseType
    {
        public object[] Items { get; set; }
        [XmlAttribute] public StatutarniOrganStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum FoStavTypeStav
    {
        OK,
        VR,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum NazevOsobyStavTypeStav
    {
        OK,
        U,
        OPRAVNĚN,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum PravniFormaStavResponseTypeStav
    {
        OK,
        VR,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum PravniStavStavResponseTypeStav
    {
        OK,
        VR,
    }

    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum StavRosType
    {
        OK,
        U,
        OPRAVNĚN,
    }
}
