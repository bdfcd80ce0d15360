using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisSeznamSluzeb that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamSluzeb
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class RppVypisSeznamSluzebDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class RppVypisSeznamSluzebResponseType : IszrOdpovedAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class RppVypisSeznamSluzebType : IszrZadostAbstractType
    {
        public RppVypisSeznamSluzebTypeZadost Zadost { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamSluzeb:v1")]
    public partial class RppVypisSeznamSluzebTypeZadost
    {
        public RppVypisSeznamSluzebDataType RppVypisSeznamSluzebData { get; set; }
    }

}
