// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {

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
    public partial class BankaKodType {
    }

    [System.SerializableAttribute()]
    public partial class BankaSWIFTkodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObcePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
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
    public partial class DatumSestaveniType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumVykazType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumXMLOmezenyRozsahType : DatumXMLType {
    }

    [System.SerializableAttribute()]
    public partial class DatumXMLType : DatumType {
    }

    [System.SerializableAttribute()]
    public partial class DobrovolnySvazekObciClenType {
    }

    [System.SerializableAttribute()]
    public partial class DokladDatumType {
    }

    [System.SerializableAttribute()]
    public partial class DokladDruhType {
    }

    [System.SerializableAttribute()]
    public partial class DokladOpravnyCisloType {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class DokladStatusType {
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
    public partial class EdsSmvsAkce1Type {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsDokladCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostKodType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostNACEKodType {
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeFooterType {
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeHeaderType {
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
    public partial class FinancniUradKodType {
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
    public partial class InstitucionalniSektorKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkyUcetniPrehledType {
    }

    [System.SerializableAttribute()]
    public partial class KapitalVlastniSoucetType {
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
    public partial class KrajNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class KrajPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekDisponibilniSoupis {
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
    public partial class MenaKodType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaKodType {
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
    public partial class MestskaCastPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MistoFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class ModuleType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NarokDruhType {
    }

    [System.SerializableAttribute()]
    public partial class NastrojDluhovyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaKodType {
    }

    [System.SerializableAttribute()]
    public partial class NumerickaHodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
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
    public partial class ObecPoverenyUradKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevZkracenyType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradStatistickyKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevZkracenyType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostStatistickyKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektAdresaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObrazType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizacePlatceDPHIndikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaKodType : KodType {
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
    public partial class ParagrafType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class PodilProcentoType : ProcentoType {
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
    public partial class PolozkaPAPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class PolozkaRozpoctovaType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaVykazUcetniType : Base.IValueString {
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
        [System.Xml.Serialization.XmlTextAttribute(DataType="base64Binary")]
        public byte[] Value { get; set; }
        string Base.IValueString.Value { get { return Value == null ? null : System.Convert.ToBase64String(Value); } set { Value = value == null ? null : System.Convert.FromBase64String(value); } }
    }

    [System.SerializableAttribute()]
    public partial class ProdukceCPAKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ProjektyPartnerstvi {
    }

    [System.SerializableAttribute()]
    public partial class ProstredkyPenezniSoupis {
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
    public partial class RozpocetDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniCisloType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniPolozkaTextType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class Rozvaha {
    }

    [System.SerializableAttribute()]
    public partial class RozvahaVyhlaska503 {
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
    public partial class SpoluvlastnikType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaPredavaciKodType : KodType {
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
    public partial class StavNazevType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StrukturaPrijmovaVydajovaType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectUnitIdType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektKategorieKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType {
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
    public partial class Ucel1Type {
    }

    [System.SerializableAttribute()]
    public partial class UcetCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetIBANcisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciUctyPodrozvahoveType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneDlouhodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneKratkodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UlicePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class UserNameType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VMonitorTyp {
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
    public partial class VladniInstituceFunkceKodType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP10Radek {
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
    public partial class VykazPAPDetailP17 {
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
    public partial class VykazRadekCastIIType {
    }

    [System.SerializableAttribute()]
    public partial class VykazRadekCastIType {
    }

    [System.SerializableAttribute()]
    public partial class VysledekHospodareniType {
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
    public partial class ZaznamTypType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZobrazitHromadneZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZodpovednaOsobaTypType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniHlaseniType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaNazevType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZpravaStatusType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaTestType {
    }

    [System.SerializableAttribute()]
    public partial class ZvukType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyPojisteniZdravotniVerejneType {
    }

    [System.SerializableAttribute()]
    public partial class fondyZiskOstatniType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class jmeniZakladniType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType5 : TextType {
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
    public partial class prijmyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniFondyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniStavPocatekType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniZmenaStavuType {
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
    public partial class rozdilyOcenovaciType {
    }

    [System.SerializableAttribute()]
    public partial class ucetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class vydajeType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

}
