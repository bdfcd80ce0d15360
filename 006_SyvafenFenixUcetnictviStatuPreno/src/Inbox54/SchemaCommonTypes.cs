// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {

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
    public partial class BankaSWIFTkodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class Cast15RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast16RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast1RadekType1 {
    }

    [System.SerializableAttribute()]
    public partial class Cast2RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast3RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast4RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast5RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast6RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast7RadekType {
    }

    [System.SerializableAttribute()]
    public partial class Cast8RadekType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObcePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastkaType : CenaType {
    }

    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class CisloDomovniHodnotaType {
    }

    [System.SerializableAttribute()]
    public partial class CisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class CizinecRodneCisloType {
    }

    [System.SerializableAttribute()]
    public partial class ComponentNameType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class DICType {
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
    public partial class DokladRozpoctovyType {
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
    public partial class EkonomickaCinnostKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostNACEKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeFooterType {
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
    public partial class IdentifikacniCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorGuidType : IdentifikatorType {
    }

    public delegate void InboxCompletedEventHandler(object sender, InboxCompletedEventArgs e);

    [System.SerializableAttribute()]
    public partial class IndikatorXmlType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public bool Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class InformaceType {
    }

    [System.SerializableAttribute()]
    public partial class InstitucionalniSektorKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType : KodType {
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
    public partial class KodVykazuPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class KrajNutsKodType {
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
    public partial class ModulType {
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
    public partial class NeziskovaInstituceSluzbaKodType : KodType {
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
    public partial class ObecPoverenyUradKodType {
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
    public partial class ObecRozsirenaPusobnostKodType {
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
    public partial class ObjektCisloEvidencniType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloOrientacniType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloPopisneType {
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
    public partial class OsobaDiagnozaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDokladIDType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OsobaRodneCisloType {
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
    public partial class ParcelaIDType {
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
    public partial class PenezniToky {
    }

    [System.SerializableAttribute()]
    public partial class PenezniTokyVyhlaska503 {
    }

    [System.SerializableAttribute()]
    public partial class PersonIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaKonstantniSymbolType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaSpecifickySymbolType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaVariabilniSymbolType {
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
    public partial class PolozkaCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFinType : IdentifikatorType {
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
    public partial class ProdukceCPAKodType : KodType {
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
    public partial class RadekCisloType : IdentifikatorType {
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
    public partial class RozhodnutiType : KodType {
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
    public partial class RozvahaVyhlaska503 {
    }

    [System.SerializableAttribute()]
    public partial class RuceniZpusobVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZVykaz {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZVykazJednotkaUcetniVyjadreni {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZVykazSchvalovatel {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZVykazZaznamyUcetni {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelOrganType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SeverityType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SignatureType {
    }

    [System.SerializableAttribute()]
    public partial class SkladbaRozpoctovaPodseskupeniType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SpisCisloJednaciType {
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
    public partial class StavJednoduchyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavKRKType : IdentifikatorType {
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
    public partial class SubjektPlatceDaneEUiDType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneIDType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType {
    }

    [System.SerializableAttribute()]
    public partial class SynchronizaceDruhType {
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
    public partial class UserNameType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class UverZapujckaNFVVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VMonitorTyp {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniEtrzisteType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VideoType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class VykazRadekCastIIType {
    }

    [System.SerializableAttribute()]
    public partial class VykazRadekCastIType {
    }

    [System.SerializableAttribute()]
    public partial class VykazTransferyPoskytnute {
    }

    [System.SerializableAttribute()]
    public partial class VysledekHospodareniType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniJednoduchyKodType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaIdentifikaceType {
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
    public partial class ZaznamTypType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenyVlastnihoKapitalu {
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
    public partial class nazevType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType5 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniCisloType {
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
    public partial class radekCisloCastIIIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIVType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class rozdilyOcenovaciType {
    }

    [System.SerializableAttribute()]
    public partial class skpKodType {
    }

    [System.SerializableAttribute()]
    public partial class ucetCisloType_ : IdentifikatorType {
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
    public partial class vykazCisloType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

}
