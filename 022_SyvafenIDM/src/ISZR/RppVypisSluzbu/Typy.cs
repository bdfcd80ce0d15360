using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisSluzbu that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisSluzbu
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class AgendaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class CinnostAgendyAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class DatovaSchrankaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class InformacniSystemAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class IsEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class IszrRppVypisSluzbuCompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrRppVypisSluzbuCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }
    }

    public delegate void IszrRppVypisSluzbuCompletedEventHandler(object sender, IszrRppVypisSluzbuCompletedEventArgs e);

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class IszrZadostAsyncAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class MetrikaSlaEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class OpravneniAisAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class OpravneniUdajType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class OvmCinnostType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class PravoPovinnostType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class ProcesniModelAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class PusobnostOvmAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class RegistrujiciOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class RoleSubjektuType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class RozhodnutiEditAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class RppDotazyDataResponseAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class RppVypisSluzbuResponseType : IszrOdpovedAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class SluzbaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class StavRppType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class UdajAisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisSluzbu:v1")]
    public partial class ZmenaAbstractType
    {
    }

}
