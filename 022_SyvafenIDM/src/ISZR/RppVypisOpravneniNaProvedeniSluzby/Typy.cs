using System;
using System.ComponentModel;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

// Schema types of the ISZR service proxy RppVypisOpravneniNaProvedeniSluzby that its generated files refer to; members are those the callers use.
namespace Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby
{
    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AgendaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AgendaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AgendaZmenaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AkceSekceType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AsyncDotazDataResponseType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AutorizaceType1
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class BinarniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class CinnostAgendyAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class CinnostAgendySluzbyEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class DatovaSchrankaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class DefPracovisteType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class InformacniSystemAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class IsEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class IszrOdpovedAbstractType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventArgs : AsyncCompletedEventArgs
    {
        private object[] results;

        internal IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState)
            : base(exception, cancelled, userState)
        {
            this.results = results;
        }
    }

    public delegate void IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventHandler(object sender, IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventArgs e);

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class IszrZadostAbstractType
    {
        public ZadostInfoIszrType ZadostInfo { get; set; }
        public Syvafen.IDM.ISZR.AutorizaceType AutorizaceInfo { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class IszrZadostAsyncAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public enum ItemChoiceType6
    {
        KodOvm,
        KodSpuu,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public enum ItemChoiceType7
    {
        KodOvm,
        KodSpuu,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public enum ItemChoiceType8
    {
        KodOvm,
        KodSpuu,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public enum ItemChoiceType9
    {
        KodOvm,
        KodSpuu,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KategorieOvmZapisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KategorieOvmZmenaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KategorieSpuuZapisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KategorieSpuuZmenaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KompletniOvmZmenaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class KompletniSpuuZmenaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaSluzbyVsType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaUdajType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeAisVykonavajiciType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeNesprOpravneniType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeOpravneniKCinnostiType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeOpravneniKOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeOpravneniUdajType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MaticeUdajeSkupinyType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class MetrikaSlaEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class NavrhovanaHodnotaType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class OdpovedRozhraniType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class OpravneniAisAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class OvmZapisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PolozkaFrontyType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PoskytovatelType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PravniPredpisEditAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PravoPovinnostType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum PrevodAifoStatusType
    {
        AifoZdrojNenalezeno,
        AifoZdrojNeplatne,
        AifoCilNeexistuje,
        AifoCilNeplatne,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class ProcesniModelAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PusobnostOvmAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class PusobnostSpuuVAgendeType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RegistrujiciOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RozhodnutiEditAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiEditoraDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiNeplatnaOpravneniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiOpravneniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiZmenyAisAgendaDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiZmenyDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiZmenyOpravneniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiZmenyOvmSpuuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppCtiZmenyUdajuAgendyDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppDotazyDataResponseAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisAgenduDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisKategoriiOvmSpuu2DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisKategoriiOvmSpuuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneni2DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneniNaProvedeniSluzbyResponseType : IszrOdpovedAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOpravneniRidiciDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOvmSpuu3DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisOvmSpuuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisProcesniModelDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisPusobnostOvm6DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisPusobnostOvmDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisRozhodnutiDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamAgendDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamKategoriiOvmSpuuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamOpravneniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamPravnichPredpisuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamProcesnichModeluDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamPusobnostiOvm3DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamPusobnostiOvmDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamRozhodnutiDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamSlaDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamSluzebDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSeznamUdajuAgendy2DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSlaDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSluzbuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisSluzbuVs2DataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisUdajAgendyDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisVyuzitiRefUdajuDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class RppVypisVyuzitiRocniDataType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SeznamyPolozekCiselnikuOperaceUType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SeznamyPolozekCiselnikuType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SluzbaAbstractType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SpuuVyberType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SpuuZapisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppTypy:v1")]
    public enum StavRppType
    {
        platny,
        neplatny,
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class SubjektUkonuOsType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypOperaceCisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypPusobnostiType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypVypisuSeznamuPusobnostiOvmType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypZmenyEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class TypZmenySluzbyType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class UdajAisEditType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class UdajAisType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class UstanoveniPpVyberType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class UstanoveniPravnihoPredpisuType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class ZakladniIdentifikaceStavType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class ZmenaAbstractType
    {
    }

}
