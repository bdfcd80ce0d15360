// ROS answer parts (legal persons register, read through ISZR): the members that RosOsoba reads
// from a person's answer, each item with its state in the register and its change time.
using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
    /// <summary>State of one ROS item.</summary>
    public enum enRosUdajStav
    {
        VSeznamu,
    }

    public partial class ProvozniUdajeType
    {
        public DateTime CasZmeny { get; set; }
    }

    /// <summary>An address: an address point code or a text.</summary>
    public partial class AdresaRosType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlElement("AdresniMistoKod", typeof(int))]
        [XmlElement("AdresaTextem", typeof(string))]
        public object Item { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumUdajType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlText(DataType = "date")] public DateTime Value { get; set; }
    }

    public partial class TextUdajType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlText] public string Value { get; set; }
    }

    public partial class DatovaSchrankaUdajType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public string typ { get; set; }
        [XmlText] public string Value { get; set; }
    }

    public partial class DatumZahajeniCinnostiType
    {
        public DatumUdajType DatumZahajeniCinnostiUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumUkonceniCinnostiType
    {
        public DatumUdajType DatumUkonceniCinnostiUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumVznikuOpravneniType
    {
        public DatumUdajType DatumVznikuOpravneniUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatumZanikuOpravneniType
    {
        public DatumUdajType DatumZanikuOpravneniUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class NazevOsobyType
    {
        public TextUdajType NazevOsobyUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class AdresaSidlaType
    {
        public AdresaRosType AdresaSidlaUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class PravniFormaResponseType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        public int KodPravniFormy { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class PravniStavResponseType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        public int KodPravnihoStavu { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class DatovaSchrankaResponseType
    {
        public DatovaSchrankaUdajType DatovaSchrankaUdaj { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class ProvozovnaResponseType
    {
        public decimal Icp { get; set; }
        public AdresaRosType AdresaProvozovny { get; set; }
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
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlElement("Aifo", typeof(LokalniAifoType))]
        [XmlElement("FoTextem", typeof(FoTextemPobytType))]
        public object Item { get; set; }
        public ProvozniUdajeType ProvozniUdaje { get; set; }
    }

    public partial class FoType
    {
        [XmlElement("Aifo", typeof(LokalniAifoType))]
        [XmlElement("FoTextem", typeof(FoTextemPobytType))]
        public object Item { get; set; }
    }

    public partial class FoTextemPobytType
    {
        public string FoTextem { get; set; }
    }

    public partial class NazevAdresaType
    {
        public AdresaRosType Adresa { get; set; }
    }

    /// <summary>A statutory organ: a natural person, a name with an address, or an ICO.</summary>
    public partial class StatutarniOrganResponseType
    {
        [XmlAttribute] public enRosUdajStav stav { get; set; }
        [XmlElement("Fo", typeof(FoType))]
        [XmlElement("NazevAdresa", typeof(NazevAdresaType))]
        [XmlElement("Ico", typeof(int))]
        public object Item { get; set; }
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
}
