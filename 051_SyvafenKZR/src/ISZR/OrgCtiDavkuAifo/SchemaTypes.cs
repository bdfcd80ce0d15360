using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema and proxy types of the ISZR service OrgCtiDavkuAifo that the code uses and the repository lacks
// (generated proxy code; only what is called).
namespace Syvafen.KZR.ISZR.OrgCtiDavkuAifo
{
    public partial class OrgCtiDavkuAifoResponseType {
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

    public partial class HranyTypeHrana {
    }

    public partial class OrgDavkaType {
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

    public partial class OrgDavkaType
    {
        public bool PocetDavekSpecified { get; set; }
    }

    [GeneratedCode("System.Web.Services", "4.8.4084.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [WebServiceBinding(Name = "IszrOrgCtiDavkuAifoBinding", Namespace = "urn:cz:isvs:iszr:services:IszrOrgCtiDavkuAifo:v1")]
    public partial class IszrOrgCtiDavkuAifoService : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }

        [SoapDocumentMethod("IszrOrgCtiDavkuAifo", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("OrgCtiDavkuAifoResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrOrgCtiDavkuAifo:v1")]
        public OrgCtiDavkuAifoResponseType IszrOrgCtiDavkuAifo([XmlElement(Namespace = "urn:cz:isvs:iszr:schemas:IszrOrgCtiDavkuAifo:v1")] OrgCtiDavkuAifoType OrgCtiDavkuAifo)
        {
            object[] results = this.Invoke("IszrOrgCtiDavkuAifo", new object[] { OrgCtiDavkuAifo });
            return (OrgCtiDavkuAifoResponseType)results[0];
        }
    }

    public partial class OrgCtiDavkuAifoType {
    }

    public partial class OrgCtiDavkuAifoTypeZadost {
    }

    public partial class OrgCtiDavkuAifoType
    {
        public OrgCtiDavkuAifo.AutorizaceType AutorizaceInfo { get; set; }
        public OrgCtiDavkuAifoTypeZadost Zadost { get; set; }
        public ZadostInfoType ZadostInfo { get; set; }
    }

    public partial class OrgCtiDavkuAifoTypeZadost
    {
        public OrgCtiDavkuAifo.OrgDavkaType OrgCtiDavkuData { get; set; }
    }

    public partial class OrgCtiDavkuAifoResponseType
    {
        public MapaAifoType MapaAifo { get; set; }
    }

    public partial class OrgDavkaType
    {
        public int CisloDavky { get; set; }
        public int PocetDavek { get; set; }
    }

    public partial class OrgCtiDavkuAifoResponseType
    {
        public Syvafen.KZR.ISZR.OrgPrihlasAifo.OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class OrgCtiDavkuAifoResponseType
    {
        /// <summary>The ORG answer: the edges between invalid and new AIFO.</summary>
        public OrgCtiDavkuAifoResponseTypeOrgOdpoved OrgOdpoved { get; set; }
    }

    public partial class OrgCtiDavkuAifoResponseTypeOrgOdpoved
    {
        public OrgCtiDavkuAifoDataResponseType OrgCtiDavkuAifoDataResponse { get; set; }
    }

    public partial class OrgCtiDavkuAifoDataResponseType
    {
        [XmlArrayItem("Hrana")]
        public HranyTypeHrana[] Hrany { get; set; }
    }

    public partial class HranyTypeHrana
    {
        /// <summary>The invalid (source) and the new (target) local AIFO.</summary>
        public LokalniAifoType Zdroj { get; set; }
        public LokalniAifoType Cil { get; set; }
    }
}
