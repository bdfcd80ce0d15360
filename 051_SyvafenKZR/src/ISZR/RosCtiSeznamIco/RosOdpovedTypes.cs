// ROS answer parts (legal persons register, read through ISZR): the members that RosOsoba reads
// from a person's answer, each item with its state in the register and its change time.
using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
    public partial class ProvozniUdajeType
    {
        public DateTime CasZmeny { get; set; }
    }

    /// <summary>An address: an address point code or a text.</summary>
    public partial class AdresaType
    {
        [XmlAttribute] public StavRosType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlElement("AdresniMistoKod", typeof(int))]
        [XmlElement("AdresaTextem", typeof(string))]
        public object Item { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumStavType
    {
        [XmlAttribute] public StavRosType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlText(DataType = "date")] public DateTime Value { get; set; }

        /// <summary>039 copies an end-of-activity date element straight into a nullable date.</summary>
        public static implicit operator DateTime?(DatumStavType datum)
        {
            return datum == null ? (DateTime?)null : datum.Value;
        }
    }

    public partial class NazevOsobyStavType
    {
        [XmlAttribute] public NazevOsobyStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlText] public string Value { get; set; }
    }

    public partial class DatovaSchrankaStavType
    {
        [XmlAttribute] public DatovaSchrankaStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public string typ { get; set; }
        [XmlText] public string Value { get; set; }
    }

    public partial class DatumZahajeniCinnostiType
    {
        public DatumStavType DatumZahajeniCinnostiUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumUkonceniCinnostiType
    {
        public DatumStavType DatumUkonceniCinnostiUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumVznikuOpravneniType
    {
        public DatumStavType DatumVznikuOpravneniUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumZanikuOpravneniType
    {
        public DatumStavType DatumZanikuOpravneniUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class NazevOsobyType
    {
        public NazevOsobyStavType NazevOsobyUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class AdresaSidlaType
    {
        public AdresaType AdresaSidlaUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class PravniFormaResponseType
    {
        [XmlAttribute] public PravniFormaStavResponseTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        public int KodPravniFormy { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class PravniStavResponseType
    {
        [XmlAttribute] public PravniStavStavResponseTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        public int KodPravnihoStavu { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatovaSchrankaResponseType
    {
        public DatovaSchrankaStavType DatovaSchrankaUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class ProvozovnaResponseType
    {
        public decimal Icp { get; set; }
        public AdresaType AdresaProvozovny { get; set; }
        public DatumZahajeniCinnostiType DatumZahajeniCinnosti { get; set; }
        public DatumUkonceniCinnostiType DatumUkonceniCinnosti { get; set; }
    }

    public partial class OsobaAgendyResponseType
    {
        public string KodAgendy { get; set; }
        public string KodOvm { get; set; }
        public NazevOsobyType NazevOsoby { get; set; }
        public DatumVznikuOpravneniType DatumVznikuOpravneni { get; set; }
        public DatumZanikuOpravneniType DatumZanikuOpravneni { get; set; }
        public AdresaSidlaType AdresaSidla { get; set; }
    }

    /// <summary>A natural person: a local AIFO or a name in text with an address.</summary>
    public partial class FoResponseType
    {
        [XmlAttribute] public FoStavTypeStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlElement("Aifo", typeof(Syvafen.KZR.ISZR.LokalniAifoType))]
        [XmlElement("FoTextem", typeof(FoTextemPobytType))]
        public object Item { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class FoType
    {
        [XmlElement("Aifo", typeof(Syvafen.KZR.ISZR.LokalniAifoType))]
        [XmlElement("FoTextem", typeof(FoTextemPobytType))]
        public object Item { get; set; }
    }

    public partial class FoTextemPobytType
    {
        public string FoTextem { get; set; }
    }

    public partial class NazevAdresaType
    {
        public AdresaType Adresa { get; set; }
    }

    /// <summary>A statutory organ (its person and state come from StatutarniOrganStavType).</summary>
    public partial class StatutarniOrganResponseType : StatutarniOrganStavType
    {
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class FyzickaOsobaResponseType
    {
        public PravniFormaResponseType PravniForma { get; set; }
        public PravniStavResponseType PravniStav { get; set; }
        [XmlElement("DatovaSchranka")] public DatovaSchrankaResponseType[] DatoveSchranky { get; set; }
        [XmlElement("Provozovna")] public ProvozovnaResponseType[] Provozovny { get; set; }
        [XmlElement("OsobaAgendy")] public OsobaAgendyResponseType[] OsobyAgendy { get; set; }
    }

    public partial class PravnickaOsobaResponseType
    {
        public PravniFormaResponseType PravniForma { get; set; }
        public PravniStavResponseType PravniStav { get; set; }
        [XmlElement("DatovaSchranka")] public DatovaSchrankaResponseType[] DatoveSchranky { get; set; }
        [XmlElement("Provozovna")] public ProvozovnaResponseType[] Provozovny { get; set; }
        public OsobaAgendyResponseType OsobaAgendy { get; set; }
        [XmlElement("StatutarniOrgan")] public StatutarniOrganResponseType[] StatutarniOrgany { get; set; }
    }

    /// <remarks/>
    [XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum StavRosType
    {
        U,
    }

    /// <remarks/>
    [XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosDotazyData:v1")]
    public enum NazevOsobyStavTypeStav
    {
        U,
    }

    /// <remarks/>
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:ros:schemas:RosEditaceTypy:v1")]
    public enum StatutarniOrganStavTypeStav
    {
        [XmlEnum("0")]
        Item0,
    }
}
