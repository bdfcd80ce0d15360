using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisAgendu that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisAgendu
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class AgendaEditType
    {
        public string Kod { get; set; }
        public AgendaEditTypeSeznamCinnosti SeznamCinnosti { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class AgendaEditTypeSeznamCinnosti
    {
        [XmlElement("CinnostAgendy")]
        public CinnostAgendyEditType[] CinnostAgendy { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class CinnostAgendyEditType
    {
        public string Kod { get; set; }
        public string Nazev { get; set; }
        public string Popis { get; set; }
        public DateTime DatumPlatnostiOd { get; set; }
        public DateTime DatumPlatnostiDo { get; set; }
        [XmlIgnore()]
        public bool DatumPlatnostiDoSpecified { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduDataResponseType
    {
        public AgendaEditType Agenda { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduDataType
    {
        public string KodAgendy { get; set; }
        public DateTime DatumPlatnostiOd { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduResponseType : IszrOdpovedAbstractType
    {
        public RppVypisAgenduResponseTypeRppOdpoved RppOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduResponseTypeRppOdpoved
    {
        public RppVypisAgenduDataResponseType RppVypisAgenduDataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduType : IszrZadostAbstractType
    {
        public RppVypisAgenduTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu:v1")]
    public partial class RppVypisAgenduTypeZadost
    {
        public RppVypisAgenduDataType RppVypisAgenduData { get; set; }
    }

}
