// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class AplikaceHlavickaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class AplikaceHlavickaRokType {
    }

    [System.SerializableAttribute()]
    public partial class BankaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObcePredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class CisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumPlatnostiType : DatumType1 {
    }

    [System.SerializableAttribute()]
    public partial class DatumSestaveniType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumVykazType : DatumXMLOmezenyRozsahType {
    }

    [System.SerializableAttribute()]
    public partial class DobrovolnySvazekObciClenType {
    }

    [System.SerializableAttribute()]
    public partial class DokladDatumType : DatumType1 {
    }

    [System.SerializableAttribute()]
    public partial class DokladOpravnyCisloType {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class DokladTextType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DruhReportuType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostNACEKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaKladnaType {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaRadType : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class FinancniUradKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniNastrojType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniZdrojType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class GarancePoskytnute {
    }

    [System.SerializableAttribute()]
    public partial class GrafikaType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class HodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class InformaceType {
    }

    [System.SerializableAttribute()]
    public partial class InstitucionalniSektorKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkyUcetniPrehledType {
    }

    [System.SerializableAttribute()]
    public partial class KapitolaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class KapitolaType1 : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class KatastrKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class KodVykazuPKPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class KrajNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class KrajPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekHmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekJednotkaUcetniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekNehmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MessageFooterType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class NastrojDluhovyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class NutsAgregaceType {
    }

    [System.SerializableAttribute()]
    public partial class NutsKodVycetType {
    }

    [System.SerializableAttribute()]
    public partial class ObecKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevZkracenyType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradStatistickyKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevZkracenyType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostStatistickyKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektAdresaPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObrazType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizacePlatceDPHIndikatorType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaFyzickaJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OsobaSpotrebaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class PSCType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ParagrafRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PartnerNerezidentVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PenezniPrijmyVydaje {
    }

    [System.SerializableAttribute()]
    public partial class PenezniTokyVlastniKapital {
    }

    [System.SerializableAttribute()]
    public partial class PenezniTokyVyhlaska503 {
    }

    [System.SerializableAttribute()]
    public partial class PersonIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PocetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute(DataType="integer")]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PodilProcentoType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneUzivaniMajetkuJineSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyZavazkyOdepsaneSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaCisloType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFinType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaHodnotaTextType1 {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPCast6Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaVykazUcetniType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PopisTextType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PopisTextType1 : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PopisTextType2 : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PozemekBonitaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikKapitolaType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikOrganizacniSlozkaStatuType {
    }

    [System.SerializableAttribute()]
    public partial class PrilohaSouborType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ProdukceCPAKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloCastIIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RadekIdentifikaceType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RezervaceOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceZmenaOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceZmenaType {
    }

    [System.SerializableAttribute()]
    public partial class RokType : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class RokType1 : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class RozhodnutiType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RozpocetAktualizaceDatumType : DatumType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniIdentifikaceType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniPolozkaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniVypisType {
    }

    [System.SerializableAttribute()]
    public partial class RuceniZpusobVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelJmenoType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelOrganType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SkladbaRozpoctovaPodseskupeniType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SplatnostDatumType : DatumType {
    }

    [System.SerializableAttribute()]
    public partial class SpoluvlastnikType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaPredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodOmezenyType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StavIdType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StavJednoduchyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StavKRKType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SubjektKategorieKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class TextDoprovodnyType {
    }

    [System.SerializableAttribute()]
    public partial class TextType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class TextType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class TransactionIdType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class TypDatoveZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciUctyPodrozvahoveType {
    }

    [System.SerializableAttribute()]
    public partial class UdalostMimoradnaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class UdalostMimoradnaType2 : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneDlouhodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneKratkodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UlicePredavaciKodType {
    }

    [System.SerializableAttribute()]
    public partial class UrokSazbaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class UverZapujckaNFVVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VazbaKontrolniType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VideoType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin104OSS {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek7 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek8 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFinSPO {
    }

    [System.SerializableAttribute()]
    public partial class VykazFinSPORIS {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP10 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP11 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP12 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP13 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP14 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP15 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP16 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPSouhrn {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast1 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast2 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast3 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast4 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast5 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast6 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKZ {
    }

    [System.SerializableAttribute()]
    public partial class VykazPrehledUveru {
    }

    [System.SerializableAttribute()]
    public partial class VykazRadekType {
    }

    [System.SerializableAttribute()]
    public partial class VykazTransferyPoskytnute {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniJednoduchyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaPKZ {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class ZaverkaUcetniMimoradnaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZaznamFinancniText60Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType {
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZodpovednaOsobaTypType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniHlaseniType {
    }

    [System.SerializableAttribute()]
    public partial class ZvukType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class nazevType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsanePojistneDluzneType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIVType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

}
