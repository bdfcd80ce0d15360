// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {

    [System.SerializableAttribute()]
    public partial class AdresaTextType {
    }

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
    public partial class BankaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaPobockaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaSWIFTkodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class CastGPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class CastHPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class CastObcePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceZkracenyNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class CastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class CinnostEkonomickaNACENazevType {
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
    public partial class DICType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class DKCSTypType {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaNazev20Type {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaPopis255Type {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaPopis60Type {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasRozsahDoType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasRozsahOdType : DatumCasType {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasUdrzbaPosledniType : DatumCasType {
    }

    [System.SerializableAttribute()]
    public partial class DatumMezinarodniType : TextType {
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
    public partial class DokladInterniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DokladOpravnyCisloType {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DokladStatusType {
    }

    [System.SerializableAttribute()]
    public partial class DokladTextType {
    }

    [System.SerializableAttribute()]
    public partial class DokladUradVydaniType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahTextType : TextType {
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
    public partial class DokumentPopisType : TextType {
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
    public partial class EdsSmvsAkceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsDokladCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsDokladCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostKodType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostNACEKodType {
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeType {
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
    public partial class FinancovaniNastrojType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniProgramoveType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniZdrojType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class GarancePoskytnute {
    }

    [System.SerializableAttribute()]
    public partial class GaranceRadekType {
    }

    [System.SerializableAttribute()]
    public partial class GrafikaType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikacniCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorGuidType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceTextType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceType {
    }

    [System.SerializableAttribute()]
    public partial class InstitucionalniSektorKodType {
    }

    [System.SerializableAttribute()]
    public partial class IntervalKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaUzemni1Type {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaUzemniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaZaznamova1Type {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaZaznamovaType : TextType {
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
    public partial class KatastrNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class KatastrSouradniceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class KlicTridiciType {
    }

    [System.SerializableAttribute()]
    public partial class KodVykazuPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class KrajNazevType : TextType {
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
    public partial class MenaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodVycetType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class MenaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MessageType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MistoFinancniTypType {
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
    public partial class NazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaKodType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaType {
    }

    [System.SerializableAttribute()]
    public partial class NumerickaHodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class NutsAgregaceType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class NutsKodVycetType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class NutsType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiSledovaneDobaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiUcetniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObecKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevType {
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
    public partial class ObecRozsirenaPusobnostNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevZkracenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostStatistickyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecSouradniceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObecZkracenyNazevType : TextType {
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
    public partial class OblastNazevType : TextType {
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
    public partial class ObvodPrahaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OpravneniType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankaKod1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankaKodType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankovniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankovniCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceNazevType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OrganizacePlatceDPHIndikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaPlnyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDokladIDType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaJazykZnalostNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaJmenoType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaPrijmeniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaRodneCisloType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaSpotrebaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulPredJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulZaJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobniSpotrebaDruhType {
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
    public partial class ParcelaSouradniceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PartnerNerezidentVycetType : TextType {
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
    public partial class PolozkaCisloType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaDHodnotaType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFRadekType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFinType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaHodnotaTextType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaObdobiBezneMinuleRadekType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPAPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPCast6Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPopisType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaTextType {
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
    public partial class PopisType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PostaDodaciNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PostaDodaciZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PostaProvozovnaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PozadavekType {
    }

    [System.SerializableAttribute()]
    public partial class PozemekBonitaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class Poznamka1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PoznamkaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhKodType {
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikKapitolaType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikOrganizacniSlozkaStatuType {
    }

    [System.SerializableAttribute()]
    public partial class PravniPredpisCitaceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PrijmeniBazeType {
    }

    [System.SerializableAttribute()]
    public partial class PriznakType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceCPAKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProgramRozpoctovyType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektRadekType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektyPartnerstvi {
    }

    [System.SerializableAttribute()]
    public partial class ProstredkyPenezniSoupis {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RadekIdentifikaceType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RadekType {
    }

    [System.SerializableAttribute()]
    public partial class RadekType1 {
    }

    [System.SerializableAttribute()]
    public partial class RadkaFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaSloupecType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaText1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaTextType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceType {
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
    public partial class RozpoctoveOpatreniCisloSystemZdrojovyType {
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
    public partial class SmlouvaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SmlouvaPopisType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SpisCisloJednaciType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SpoluvlastnikType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodOmezenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class StatZkracenyNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class StatutarniOrganDruhType {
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
    public partial class StavKRKOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class StavKRKPozadavekType {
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
    public partial class SubjectUnitIdType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektKategorieKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoZkraceneType {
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
    public partial class SubjektPravniFormaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPredmetPodnikaniType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektProvozType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektVlastnikPodilType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecificky1Type {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecifickyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilni1Type {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SynchronizaceDruhType {
    }

    [System.SerializableAttribute()]
    public partial class TextDoprovodnyType {
    }

    [System.SerializableAttribute()]
    public partial class TextType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class TransactionIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class TypDatoveZpravyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class URLType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class Ucel1Type {
    }

    [System.SerializableAttribute()]
    public partial class UcelType : TextType {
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
    public partial class UcetStranaDALType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetStranaMDType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetSyntetickyCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciUctyPodrozvahoveType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPravniFormaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPredmetCinnostiType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaSidloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneDlouhodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneKratkodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UkazatelZavaznyTypType {
    }

    [System.SerializableAttribute()]
    public partial class UkazatelZavaznyType {
    }

    [System.SerializableAttribute()]
    public partial class UliceNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UlicePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class UliceZkracenyNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UserNameType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniEtrzisteType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniNENType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniProfilType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerzeType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VideoType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceKodType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivVycetType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin104OSS {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek1 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek2 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek3 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek4 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek5 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek6 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek7 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek8 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFin212MVykazRadek9 {
    }

    [System.SerializableAttribute()]
    public partial class VykazFinSPO {
    }

    [System.SerializableAttribute()]
    public partial class VykazFinSPORIS {
    }

    [System.SerializableAttribute()]
    public partial class VykazJinyUcetniZaznamZadostIdentifikaceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : IdentifikatorType {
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
    public partial class ZahrnutiVyrazeniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencni1Type {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaSouradniceType : TextType {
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
    public partial class ZaznamFinancniText60Type : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZaznamTypType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZaznamUcetniJinyPartnerNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZemeKodVycetType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType2 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovy1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZnamenkoType {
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
    public partial class ZpracovaniVysledekIDType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniVysledekTextType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniVysledekTypType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaStatusType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaTestType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZvukType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class cetnostType {
    }

    [System.SerializableAttribute()]
    public partial class ciselnikSektorInstitucionalniType {
    }

    [System.SerializableAttribute()]
    public partial class cisloPopisneType {
    }

    [System.SerializableAttribute()]
    public partial class dicType {
    }

    [System.SerializableAttribute()]
    public partial class esaType {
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
    public partial class hladinaKodType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaKodType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaPoradiType {
    }

    [System.SerializableAttribute()]
    public partial class hscnType {
    }

    [System.SerializableAttribute()]
    public partial class icType {
    }

    [System.SerializableAttribute()]
    public partial class idfType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidaceType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidujiciType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUzemniStatistickaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class jmeniZakladniType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceCinnostEkonomickaType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceFunkciInstituceVladniType {
    }

    [System.SerializableAttribute()]
    public partial class konsolidaceMetodaType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType4 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType5 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class odmenovaniZpusobType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceAktivniPriznakType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceFormaType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceNazevDlouhyType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniCisloType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniTypType {
    }

    [System.SerializableAttribute()]
    public partial class pocetObyvatelKategorieType {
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
    public partial class popisType {
    }

    [System.SerializableAttribute()]
    public partial class popisType1 : TextType {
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
    public partial class rizeniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class rozdilyOcenovaciType {
    }

    [System.SerializableAttribute()]
    public partial class skpKodType {
    }

    [System.SerializableAttribute()]
    public partial class spravaStatniPriznakType {
    }

    [System.SerializableAttribute()]
    public partial class ucetCisloType {
    }

    [System.SerializableAttribute()]
    public partial class ucetKodType {
    }

    [System.SerializableAttribute()]
    public partial class ucetTypType {
    }

    [System.SerializableAttribute()]
    public partial class ucetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaDruhType {
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaPoddruhType {
    }

    [System.SerializableAttribute()]
    public partial class vydajeType {
    }

    [System.SerializableAttribute()]
    public partial class vykazCisloType {
    }

    [System.SerializableAttribute()]
    public partial class vykazTypType {
    }

    [System.SerializableAttribute()]
    public partial class zdrojFinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class zemeType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType1 : IdentifikatorType {
    }

}
