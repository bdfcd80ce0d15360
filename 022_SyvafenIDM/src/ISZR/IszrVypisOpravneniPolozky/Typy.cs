using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy IszrVypisOpravneniPolozky that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.IszrVypisOpravneniPolozky
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyDataResponseType
    {
        [XmlElement("Polozka")]
        public PolozkaType[] Polozka { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyDataType
    {
        public string Agenda { get; set; }
        public string AgendovaRole { get; set; }
        public string Ovm { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyResponseType : IszrOdpovedAbstractType
    {
        public IszrVypisOpravneniPolozkyResponseTypeIszrOdpoved IszrOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyResponseTypeIszrOdpoved
    {
        public IszrVypisOpravneniPolozkyDataResponseType IszrVypisOpravneniPolozkyDataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyType : IszrZadostAbstractType
    {
        public IszrVypisOpravneniPolozkyTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrVypisOpravneniPolozkyTypeZadost
    {
        public IszrVypisOpravneniPolozkyDataType IszrVypisOpravneniPolozkyData { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:IszrVypisOpravneniPolozky:v1")]
    public partial class PolozkaType
    {
        public object KodRpp { get; set; }
    }

}
