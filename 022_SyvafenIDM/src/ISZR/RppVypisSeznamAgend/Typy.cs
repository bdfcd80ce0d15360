using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisSeznamAgend that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamAgend
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class AgendaSeznamType
    {
        public string Kod { get; set; }
        public string Nazev { get; set; }
        public DateTime DatumPlatnostiOd { get; set; }
        public DateTime DatumPlatnostiDo { get; set; }
        [XmlIgnore()]
        public bool DatumPlatnostiDoSpecified { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class MapaAifoType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendDataResponseType
    {
        [XmlElement("Agenda")]
        public AgendaSeznamType[] Agenda { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendResponseType : IszrOdpovedAbstractType
    {
        public RppVypisSeznamAgendResponseTypeRppOdpoved RppOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendResponseTypeRppOdpoved
    {
        public RppVypisSeznamAgendDataResponseType RppVypisSeznamAgendDataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendType : IszrZadostAbstractType
    {
        public RppVypisSeznamAgendTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class RppVypisSeznamAgendTypeZadost
    {
        public RppVypisSeznamAgendDataType RppVypisSeznamAgendData { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamAgend:v1")]
    public partial class SeznamIcoTypeIco
    {
    }

}
