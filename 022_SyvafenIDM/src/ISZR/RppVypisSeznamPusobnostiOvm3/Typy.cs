using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisSeznamPusobnostiOvm3 that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class AgendaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class CinnostAgendyAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class DatovaSchrankaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class InformacniSystemAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class IsEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class IszrRppVypisSeznamPusobnostiOvm3CompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrRppVypisSeznamPusobnostiOvm3CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }
    }

    public delegate void IszrRppVypisSeznamPusobnostiOvm3CompletedEventHandler(object sender, IszrRppVypisSeznamPusobnostiOvm3CompletedEventArgs e);

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class IszrZadostAsyncAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class MetrikaSlaEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class OpravneniAisAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class OpravneniUdajTypType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class PravoPovinnostType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class ProcesniModelAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class PusobnostOvm3RType
    {
        public DateTime PlatnostOd { get; set; }
        public DateTime PlatnostDo { get; set; }
        [XmlIgnore()]
        public bool PlatnostDoSpecified { get; set; }
        [XmlArrayItem("PusobnostOvmCinnost3")]
        public PusobnostOvmCinnost3Type[] SeznamPusobnostiOvmCinnost3 { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class PusobnostOvmAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class PusobnostOvmCinnost3Type
    {
        public string KodCinnosti { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class PusobnostVAgendeType
    {
        public string Agenda { get; set; }
        [XmlArrayItem("PusobnostOvm3R")]
        public PusobnostOvm3RType[] SeznamPusobnostiOvm3R { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RegistrujiciOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RozhodnutiEditAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RppDotazyDataResponseAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RppVypisSeznamPusobnostiOvm3DataResponseType
    {
        [XmlArrayItem("PusobnostVAgende")]
        public PusobnostVAgendeType[] SeznamPusobnostiVAgende { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RppVypisSeznamPusobnostiOvm3ResponseType : IszrOdpovedAbstractType
    {
        public RppVypisSeznamPusobnostiOvm3ResponseTypeRppOdpoved RppOdpoved { get; set; }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class RppVypisSeznamPusobnostiOvm3ResponseTypeRppOdpoved
    {
        public RppVypisSeznamPusobnostiOvm3DataResponseType RppVypisSeznamPusobnostiOvm3DataResponse { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class SluzbaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class StavRppType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public enum TypVypisuSeznamuPusobnostiOvmType
    {
        ZAKLADNI,
        ROZSIRENY,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class UdajAisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSeznamPusobnostiOvm3:v1")]
    public partial class ZmenaAbstractType
    {
    }

}
