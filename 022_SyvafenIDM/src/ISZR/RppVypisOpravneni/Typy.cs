using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisOpravneni that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisOpravneni
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public enum ItemsChoiceType
    {
        KodOvm,
        KodAgendy,
        DatumPlatnostiAgendyOd,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class RppVypisOpravneniDataType
    {
        [XmlElement("KodOvm", typeof(string))]
        [XmlElement("KodAgendy", typeof(string))]
        [XmlElement("DatumPlatnostiAgendyOd", typeof(DateTime), DataType = "date")]
        [XmlChoiceIdentifier("ItemsElementName")]
        public object[] Items { get; set; }
        [XmlElement("ItemsElementName")]
        [XmlIgnore()]
        public ItemsChoiceType[] ItemsElementName { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class RppVypisOpravneniResponseType : IszrOdpovedAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class RppVypisOpravneniType : IszrZadostAbstractType
    {
        public RppVypisOpravneniTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class RppVypisOpravneniTypeZadost
    {
        public RppVypisOpravneniDataType RppVypisOpravneniData { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneni:v1")]
    public partial class UdajAisOpravneniAisType
    {
        public string Nazev { get; set; }
    }

}
