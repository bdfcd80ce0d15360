using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisAgendu6 that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisAgendu6
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class Cinnost6Type
    {
        public string Kod { get; set; }
        public string Nazev { get; set; }
        public string Popis { get; set; }
        public DateTime DatumVzniku { get; set; }
        public DateTime DatumZaniku { get; set; }
        [XmlIgnore()]
        public bool DatumZanikuSpecified { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6DataResponseType
    {
        public string KodAgendy { get; set; }
        [XmlArrayItem("Cinnost")]
        public Cinnost6Type[] SeznamCinnosti { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6DataType
    {
        public string KodAgendy { get; set; }
        [XmlElement(DataType = "date")]
        public DateTime KDatu { get; set; }
        [XmlIgnore()]
        public bool KDatuSpecified { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6ResponseType : IszrOdpovedAbstractType
    {
        public RppVypisAgendu6ResponseTypeRppOdpoved RppOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6ResponseTypeRppOdpoved
    {
        public RppVypisAgendu6DataResponseType RppVypisAgendu6DataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6Type : IszrZadostAbstractType
    {
        public RppVypisAgendu6TypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisAgendu6:v1")]
    public partial class RppVypisAgendu6TypeZadost
    {
        public RppVypisAgendu6DataType RppVypisAgendu6Data { get; set; }
    }

}
