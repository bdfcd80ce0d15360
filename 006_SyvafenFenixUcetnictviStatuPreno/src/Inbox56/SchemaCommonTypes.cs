// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {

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
    public partial class Cast15RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast16RadekType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType {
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
    public partial class CisloDomovniHodnotaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class CisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class CizinecRodneCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ComponentNameType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class DICType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasRozsahDoType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasRozsahOdType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasUdrzbaPosledniType {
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
    public partial class DatumXMLOmezenyRozsahType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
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
    public partial class DruhReportuType : IdentifikatorType {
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
    public partial class EmailType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class FaxTelefonCisloType : IdentifikatorType {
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
    public partial class GrafikaType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class HodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class IdentifikacniCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorGuidType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceType {
    }

    [System.SerializableAttribute()]
    public partial class InstitucionalniSektorKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType {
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
    public partial class KodVykazuPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class KrajNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class KrajPredavaciKodType : KodType {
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
    public partial class MessageIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType1 : IdentifikatorType {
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
    public partial class ModulType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ModuleType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NarokDruhType {
    }

    [System.SerializableAttribute()]
    public partial class NastrojDluhovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaKodType {
    }

    [System.SerializableAttribute()]
    public partial class NutsAgregaceType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecKodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevZkracenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradStatistickyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevZkracenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostStatistickyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektAdresaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloEvidencniType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloOrientacniType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloPopisneType : IdentifikatorType {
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
    public partial class ObvodPrahaStatistickyNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresKodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankaKod1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankovniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizacePlatceDPHIndikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDokladIDType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OsobaRodneCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaSpotrebaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniKodType {
    }

    [System.SerializableAttribute()]
    public partial class PSCType {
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
    public partial class ParcelaIDType : IdentifikatorType {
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
    public partial class PlatbaKonstantniSymbolType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaSpecifickySymbolType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaVariabilniSymbolType : IdentifikatorType {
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
    public partial class PolozkaFinType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaHodnotaTextType1 {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPAPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPCast6Type : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaVykazUcetniType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class Popis1Type : Base.IValueString {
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
    public partial class PozemekBonitaKodType {
    }

    [System.SerializableAttribute()]
    public partial class Poznamka1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhKodType {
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
    public partial class PriznakType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceCPAKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektyPartnerstvi {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloCastIIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekIdentifikaceType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RezervaceTypType {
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
    public partial class RozpocetAktualizaceDatumType {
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
    public partial class RuceniZpusobVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZ {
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
    public partial class SeverityType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SeznamPrirazenychUJPozadavekType {
    }

    [System.SerializableAttribute()]
    public partial class SkladbaRozpoctovaPodseskupeniType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SpisCisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class SpoluvlastnikType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodOmezenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodType {
    }

    [System.SerializableAttribute()]
    public partial class StavIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavJednoduchyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavKRKOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class StavKRKType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StrukturaPrijmovaVydajovaType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektKategorieKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneEUiDType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneIDType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecificky1Type {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilni1Type {
    }

    [System.SerializableAttribute()]
    public partial class SynchronizaceDruhType : IdentifikatorType {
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
    public partial class TransactionIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class TransferyPujckyPoskytnuteTypeVykazRadek {
    }

    [System.SerializableAttribute()]
    public partial class TypDatoveZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class URLType {
    }

    [System.SerializableAttribute()]
    public partial class Ucel1Type {
    }

    [System.SerializableAttribute()]
    public partial class UcetAnalytickyCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetIBANcisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType1 {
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
    public partial class UlicePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class UpominkaTypType : IdentifikatorType {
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
    public partial class VerejnaZakazkaCisloEvidencniEtrzisteType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VideoType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceKodType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin104OSS {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212M {
    }

    [System.SerializableAttribute()]
    public partial class VykazFinSPO {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : IdentifikatorType {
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
    public partial class VzdelaniJednoduchyKodType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaIdentifikaceType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaPKZ {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencni1Type {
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
    public partial class ZaznamFinancniText60Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZaznamTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovyType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZobrazitHromadneZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public enum ZodpovednaOsobaTypType {
        Uzivatel,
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
    public partial class ZvukType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class nazevType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniCisloType : IdentifikatorType {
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
    public partial class radekCisloCastIVType1 : IdentifikatorType {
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
    public partial class skpKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ucetCisloType {
    }

    [System.SerializableAttribute()]
    public partial class vykazCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType1 : IdentifikatorType {
    }

}
