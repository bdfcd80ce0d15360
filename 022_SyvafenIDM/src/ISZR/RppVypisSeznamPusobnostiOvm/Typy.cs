using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisSeznamPusobnostiOvm that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class AgendaPusobnostiType
    {
        public string Kod { get; set; }
        public DateTime DatumPlatnostiOd { get; set; }
        public DateTime DatumPlatnostiDo { get; set; }
        [XmlIgnore()]
        public bool DatumPlatnostiDoSpecified { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataResponseType
    {
        [XmlElement("SeznamPusobnostiOvmRozsireny", typeof(RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsireny))]
        public object Item { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsireny
    {
        [XmlElement("PusobnostOvm")]
        public RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvm[] PusobnostOvm { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvm
    {
        public AgendaPusobnostiType Agenda { get; set; }
        [XmlArrayItem("CinnostAgendyPusobnostiOvm")]
        public RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvmCinnostAgendyPusobnostiOvm[] SeznamCinnostiAgendy { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvmCinnostAgendyPusobnostiOvm
    {
        public string Kod { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmResponseType : IszrOdpovedAbstractType
    {
        public RppVypisSeznamPusobnostiOvmResponseTypeRppOdpoved RppOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm:v1")]
    public partial class RppVypisSeznamPusobnostiOvmResponseTypeRppOdpoved
    {
        public RppVypisSeznamPusobnostiOvmDataResponseType RppVypisSeznamPusobnostiOvmDataResponse { get; set; }
    }

}
